<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPlayerItemIDList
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtGroupsID = New System.Windows.Forms.TextBox
        Me.lblGroupsID = New System.Windows.Forms.Label
        Me.txtKeywordsID = New System.Windows.Forms.TextBox
        Me.lblKeywordsID = New System.Windows.Forms.Label
        Me.txtNameID = New System.Windows.Forms.TextBox
        Me.lblNameID = New System.Windows.Forms.Label
        Me.txtNoID = New System.Windows.Forms.TextBox
        Me.lblNoID = New System.Windows.Forms.Label
        Me.pnlBasic = New System.Windows.Forms.Panel
        Me.dg = New DataGridViewEx
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgc = New DataGridViewController
        Me.pnlBasic.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtGroupsID
        '
        Me.txtGroupsID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGroupsID.Location = New System.Drawing.Point(93, 66)
        Me.txtGroupsID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.txtGroupsID.Name = "txtGroupsID"
        Me.txtGroupsID.Size = New System.Drawing.Size(287, 19)
        Me.txtGroupsID.TabIndex = 3
        '
        'lblGroupsID
        '
        Me.lblGroupsID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblGroupsID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGroupsID.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblGroupsID.Location = New System.Drawing.Point(0, 66)
        Me.lblGroupsID.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblGroupsID.Name = "lblGroupsID"
        Me.lblGroupsID.Size = New System.Drawing.Size(90, 19)
        Me.lblGroupsID.TabIndex = 14
        Me.lblGroupsID.Text = "グループID"
        Me.lblGroupsID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKeywordsID
        '
        Me.txtKeywordsID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeywordsID.Location = New System.Drawing.Point(93, 44)
        Me.txtKeywordsID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.txtKeywordsID.Name = "txtKeywordsID"
        Me.txtKeywordsID.Size = New System.Drawing.Size(287, 19)
        Me.txtKeywordsID.TabIndex = 2
        '
        'lblKeywordsID
        '
        Me.lblKeywordsID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKeywordsID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKeywordsID.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblKeywordsID.Location = New System.Drawing.Point(0, 44)
        Me.lblKeywordsID.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblKeywordsID.Name = "lblKeywordsID"
        Me.lblKeywordsID.Size = New System.Drawing.Size(90, 19)
        Me.lblKeywordsID.TabIndex = 12
        Me.lblKeywordsID.Text = "キーワードID"
        Me.lblKeywordsID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNameID
        '
        Me.txtNameID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNameID.Location = New System.Drawing.Point(93, 0)
        Me.txtNameID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.txtNameID.Name = "txtNameID"
        Me.txtNameID.Size = New System.Drawing.Size(287, 19)
        Me.txtNameID.TabIndex = 0
        '
        'lblNameID
        '
        Me.lblNameID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNameID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNameID.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblNameID.Location = New System.Drawing.Point(0, 0)
        Me.lblNameID.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblNameID.Name = "lblNameID"
        Me.lblNameID.Size = New System.Drawing.Size(90, 19)
        Me.lblNameID.TabIndex = 10
        Me.lblNameID.Text = "名前ID"
        Me.lblNameID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNoID
        '
        Me.txtNoID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNoID.Location = New System.Drawing.Point(93, 22)
        Me.txtNoID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.txtNoID.Name = "txtNoID"
        Me.txtNoID.Size = New System.Drawing.Size(287, 19)
        Me.txtNoID.TabIndex = 1
        '
        'lblNoID
        '
        Me.lblNoID.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNoID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNoID.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblNoID.Location = New System.Drawing.Point(0, 22)
        Me.lblNoID.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblNoID.Name = "lblNoID"
        Me.lblNoID.Size = New System.Drawing.Size(90, 19)
        Me.lblNoID.TabIndex = 8
        Me.lblNoID.Text = "番号ID"
        Me.lblNoID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.lblNameID)
        Me.pnlBasic.Controls.Add(Me.lblNoID)
        Me.pnlBasic.Controls.Add(Me.txtNoID)
        Me.pnlBasic.Controls.Add(Me.txtGroupsID)
        Me.pnlBasic.Controls.Add(Me.txtNameID)
        Me.pnlBasic.Controls.Add(Me.lblGroupsID)
        Me.pnlBasic.Controls.Add(Me.lblKeywordsID)
        Me.pnlBasic.Controls.Add(Me.txtKeywordsID)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBasic.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Size = New System.Drawing.Size(380, 88)
        Me.pnlBasic.TabIndex = 0
        Me.pnlBasic.TabStop = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colID})
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg.EnableHeadersVisualStyles = False
        Me.dg.Location = New System.Drawing.Point(0, 88)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.Height = 21
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg.Size = New System.Drawing.Size(380, 126)
        Me.dg.TabIndex = 4
        '
        'colID
        '
        Me.colID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colID.HeaderText = "追加ItemID"
        Me.colID.Name = "colID"
        Me.colID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'dgc
        '
        Me.dgc.DataGridView = Me.dg
        Me.dgc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgc.Location = New System.Drawing.Point(0, 214)
        Me.dgc.Margin = New System.Windows.Forms.Padding(0)
        Me.dgc.Name = "dgc"
        Me.dgc.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.dgc.Size = New System.Drawing.Size(380, 26)
        Me.dgc.TabIndex = 5
        Me.dgc.TabStop = False
        '
        'ucPlayerItemIDList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.pnlBasic)
        Me.Controls.Add(Me.dgc)
        Me.Name = "ucPlayerItemIDList"
        Me.Size = New System.Drawing.Size(380, 240)
        Me.pnlBasic.ResumeLayout(False)
        Me.pnlBasic.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents txtGroupsID As System.Windows.Forms.TextBox
    Protected WithEvents lblGroupsID As System.Windows.Forms.Label
    Protected WithEvents txtKeywordsID As System.Windows.Forms.TextBox
    Protected WithEvents lblKeywordsID As System.Windows.Forms.Label
    Protected WithEvents txtNameID As System.Windows.Forms.TextBox
    Protected WithEvents lblNameID As System.Windows.Forms.Label
    Protected WithEvents txtNoID As System.Windows.Forms.TextBox
    Protected WithEvents lblNoID As System.Windows.Forms.Label
    Protected WithEvents dg As DataGridViewEx
    Protected WithEvents dgc As DataGridViewController
    Protected WithEvents pnlBasic As System.Windows.Forms.Panel
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
