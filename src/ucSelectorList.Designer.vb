<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucSelectorList
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ' メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    ' Windows フォーム デザイナーを使用して変更できます。  
    ' コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New DataGridViewEx()
        Me.colUse = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWidth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgc = New DataGridViewController()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = false
        Me.dg.AllowUserToDeleteRows = false
        Me.dg.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUse, Me.colID, Me.colName, Me.colWidth, Me.colItemCount})
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg.EnableHeadersVisualStyles = false
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.MultiSelect = false
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = false
        Me.dg.RowTemplate.Height = 21
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(330, 225)
        Me.dg.TabIndex = 0
        '
        'colUse
        '
        Me.colUse.HeaderText = "使用"
        Me.colUse.Name = "colUse"
        Me.colUse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colUse.Width = 54
        '
        'colID
        '
        Me.colID.HeaderText = "SelectorID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = true
        Me.colID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colName
        '
        Me.colName.HeaderText = "セレクター名"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = true
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colWidth
        '
        Me.colWidth.HeaderText = "横サイズ"
        Me.colWidth.Name = "colWidth"
        Me.colWidth.ReadOnly = true
        Me.colWidth.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colItemCount
        '
        Me.colItemCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colItemCount.HeaderText = "項目数"
        Me.colItemCount.Name = "colItemCount"
        Me.colItemCount.ReadOnly = true
        Me.colItemCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'dgc
        '
        Me.dgc.CopyButtonVisible = true
        Me.dgc.DataGridView = Me.dg
        Me.dgc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgc.Location = New System.Drawing.Point(0, 225)
        Me.dgc.Margin = New System.Windows.Forms.Padding(0)
        Me.dgc.Name = "dgc"
        Me.dgc.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.dgc.Size = New System.Drawing.Size(330, 26)
        Me.dgc.TabIndex = 1
        Me.dgc.TabStop = false
        '
        'ucSelectorList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.dgc)
        Me.Name = "ucSelectorList"
        Me.Size = New System.Drawing.Size(330, 251)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Protected WithEvents dg As DataGridViewEx
    Protected WithEvents dgc As DataGridViewController
    Friend WithEvents colUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWidth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCount As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
