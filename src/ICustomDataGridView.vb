''' <summary>
''' Exposes a grid view together with a name that identifies it.
''' </summary>
Public Interface ICustomDataGridView
    ReadOnly Property DataGridView() As DataGridView
    ReadOnly Property DataGridViewName() As String
End Interface
