<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorPlayer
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.pnlList = New System.Windows.Forms.Panel()
        Me.dg = New DataGridViewEx()
        Me.colNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmenuCell = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miCDummy = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlName.SuspendLayout()
        Me.pnlList.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmenuCell.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.txt)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 2)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Size = New System.Drawing.Size(383, 31)
        Me.pnlName.TabIndex = 0
        '
        'txt
        '
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.Location = New System.Drawing.Point(0, 0)
        Me.txt.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(383, 28)
        Me.txt.TabIndex = 0
        '
        'pnlList
        '
        Me.pnlList.Controls.Add(Me.dg)
        Me.pnlList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlList.Location = New System.Drawing.Point(0, 33)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(383, 226)
        Me.pnlList.TabIndex = 1
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeColumns = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me.dg.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dg.ColumnHeadersHeight = 18
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dg.ColumnHeadersVisible = False
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNo, Me.colName})
        Me.dg.ContextMenuStrip = Me.cmenuCell
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dg.RowTemplate.Height = 19
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(383, 226)
        Me.dg.StandardTab = True
        Me.dg.TabIndex = 0
        Me.dg.TabStop = False
        '
        'colNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "#"
        Me.colNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.colNo.HeaderText = "No"
        Me.colNo.Name = "colNo"
        Me.colNo.ReadOnly = True
        Me.colNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colNo.Width = 5
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle3
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'cmenuCell
        '
        Me.cmenuCell.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miCDummy})
        Me.cmenuCell.Name = "cmenuCell"
        Me.cmenuCell.Size = New System.Drawing.Size(122, 26)
        '
        'miCDummy
        '
        Me.miCDummy.Name = "miCDummy"
        Me.miCDummy.Size = New System.Drawing.Size(121, 22)
        Me.miCDummy.Text = "Dummy"
        '
        'SelectorPlayer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.pnlList)
        Me.Controls.Add(Me.pnlName)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SelectorPlayer"
        Me.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Size = New System.Drawing.Size(383, 259)
        Me.pnlName.ResumeLayout(False)
        Me.pnlName.PerformLayout()
        Me.pnlList.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmenuCell.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Protected WithEvents dg As DataGridViewEx
    Friend WithEvents cmenuCell As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miCDummy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
