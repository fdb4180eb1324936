<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOperationItemList
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim dataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dg = New DataGridViewEx
        Me.colUse = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMenuItemVisible = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colShortcutKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colHotKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc = New DataGridViewController
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeRows = False
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveCaption
        dataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dg.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUse, Me.colName, Me.colMenuItemVisible, Me.colShortcutKey, Me.colHotKey})
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.Height = 21
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(373, 301)
        Me.dg.TabIndex = 0
        '
        'colUse
        '
        Me.colUse.HeaderText = "使用"
        Me.colUse.Name = "colUse"
        Me.colUse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colUse.Width = 54
        '
        'colName
        '
        Me.colName.HeaderText = "操作名"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colMenuItemVisible
        '
        Me.colMenuItemVisible.HeaderText = "メニュー表示"
        Me.colMenuItemVisible.Name = "colMenuItemVisible"
        Me.colMenuItemVisible.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMenuItemVisible.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colShortcutKey
        '
        Me.colShortcutKey.HeaderText = "ショートカットキー"
        Me.colShortcutKey.Name = "colShortcutKey"
        Me.colShortcutKey.ReadOnly = True
        Me.colShortcutKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colHotKey
        '
        Me.colHotKey.HeaderText = "ホットキー"
        Me.colHotKey.Name = "colHotKey"
        Me.colHotKey.ReadOnly = True
        Me.colHotKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'dgc
        '
        Me.dgc.CopyButtonVisible = True
        Me.dgc.DataGridView = Me.dg
        Me.dgc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgc.Location = New System.Drawing.Point(0, 301)
        Me.dgc.Margin = New System.Windows.Forms.Padding(0)
        Me.dgc.Name = "dgc"
        Me.dgc.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.dgc.Size = New System.Drawing.Size(373, 26)
        Me.dgc.TabIndex = 1
        Me.dgc.TabStop = False
        '
        'ucOperationItemList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.dgc)
        Me.Name = "ucOperationItemList"
        Me.Size = New System.Drawing.Size(373, 327)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents dg As DataGridViewEx
    Protected WithEvents dgc As DataGridViewController
    Friend WithEvents colUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMenuItemVisible As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colShortcutKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHotKey As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
