<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucViewItemList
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dg = New DataGridViewEx
        Me.dgc = New DataGridViewController
        Me.colUse = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLocation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSize = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colItemType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colContents = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUse, Me.colName, Me.colLocation, Me.colSize, Me.colItemType, Me.colContents})
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.Height = 21
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(338, 250)
        Me.dg.TabIndex = 0
        '
        'dgc
        '
        Me.dgc.CopyButtonVisible = True
        Me.dgc.DataGridView = Me.dg
        Me.dgc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgc.Location = New System.Drawing.Point(0, 250)
        Me.dgc.Margin = New System.Windows.Forms.Padding(0)
        Me.dgc.Name = "dgc"
        Me.dgc.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.dgc.Size = New System.Drawing.Size(338, 26)
        Me.dgc.TabIndex = 1
        Me.dgc.TabStop = False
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
        Me.colName.HeaderText = "項目名"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colName.Width = 60
        '
        'colLocation
        '
        Me.colLocation.HeaderText = "位置"
        Me.colLocation.Name = "colLocation"
        Me.colLocation.ReadOnly = True
        Me.colLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colLocation.Width = 60
        '
        'colSize
        '
        Me.colSize.HeaderText = "サイズ"
        Me.colSize.Name = "colSize"
        Me.colSize.ReadOnly = True
        Me.colSize.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colSize.Width = 90
        '
        'colItemType
        '
        Me.colItemType.HeaderText = "種類"
        Me.colItemType.Name = "colItemType"
        Me.colItemType.ReadOnly = True
        Me.colItemType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colContents
        '
        Me.colContents.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colContents.HeaderText = "内容"
        Me.colContents.Name = "colContents"
        Me.colContents.ReadOnly = True
        Me.colContents.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ucViewItemList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.dgc)
        Me.Name = "ucViewItemList"
        Me.Size = New System.Drawing.Size(338, 276)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents dg As DataGridViewEx
    Protected WithEvents dgc As DataGridViewController
    Friend WithEvents colUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colContents As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
