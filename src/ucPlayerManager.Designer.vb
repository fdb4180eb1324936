<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Partial Class ucPlayerManager
	Inherits System.Windows.Forms.UserControl

	''' <summary>
	''' Designer 変数です。
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' 使用されているリソースをすべてクリーンアップします。
	''' </summary>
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

	#Region "Windows フォーム デザイナで生成されたコード"

	''' <summary>
	''' デザイナ サポートに必要なメソッドです。このメソッドの内容を
	''' コード エディタで変更しないでください。
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.dg = New DataGridViewEx()
		Me.colDummy = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.dgc = New DataGridViewController()
		CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'dg
		'
		Me.dg.AllowUserToAddRows = False
		Me.dg.AllowUserToDeleteRows = False
		Me.dg.AllowUserToResizeRows = False
		DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
		Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
		Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
		DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.ActiveCaption
		DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
		DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
		Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDummy})
		Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
		Me.dg.EnableHeadersVisualStyles = False
		Me.dg.Location = New System.Drawing.Point(0, 0)
		Me.dg.MultiSelect = False
		Me.dg.Name = "dg"
		Me.dg.RowHeadersVisible = False
		Me.dg.RowTemplate.Height = 21
		Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		Me.dg.Size = New System.Drawing.Size(424, 253)
		Me.dg.TabIndex = 0
		'
		'colDummy
		'
		Me.colDummy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.colDummy.HeaderText = "Dummy"
		Me.colDummy.Name = "colDummy"
		Me.colDummy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
		'
		'dgc
		'
		Me.dgc.DataGridView = Me.dg
		Me.dgc.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.dgc.Location = New System.Drawing.Point(0, 253)
		Me.dgc.Margin = New System.Windows.Forms.Padding(0)
		Me.dgc.Name = "dgc"
		Me.dgc.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.dgc.Size = New System.Drawing.Size(424, 26)
		Me.dgc.TabIndex = 1
		Me.dgc.TabStop = False
		'
		'ucPlayerManager
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
		Me.Controls.Add(Me.dg)
		Me.Controls.Add(Me.dgc)
		Me.Name = "ucPlayerManager"
		Me.Size = New System.Drawing.Size(424, 279)
		CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	#End Region

	Protected WithEvents dg As DataGridViewEx
	Protected WithEvents dgc As DataGridViewController
	Friend WithEvents colDummy As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
