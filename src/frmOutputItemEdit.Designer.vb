<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOutputItemEdit
    Inherits frmBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOutputItemEdit))
        Me.pnlBasic = New System.Windows.Forms.Panel()
        Me.grpBasic = New System.Windows.Forms.GroupBox()
        Me.lblItemType = New System.Windows.Forms.Label()
        Me.cboItemType = New System.Windows.Forms.ComboBox()
        Me.lblUse = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.chkUse = New System.Windows.Forms.CheckBox()
        Me.btnTextFileText = New ButtonEx()
        Me.cboTextFileText = New System.Windows.Forms.ComboBox()
        Me.lblTextFileText = New System.Windows.Forms.Label()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me.grpTextFile = New System.Windows.Forms.GroupBox()
        Me.btnTextFileFileName = New ButtonEx()
        Me.lblTextFileFolderPath = New System.Windows.Forms.Label()
        Me.cboTextFileFileName = New System.Windows.Forms.ComboBox()
        Me.lblTextFileFileName = New System.Windows.Forms.Label()
        Me.ucTextFileFolderPath = New FolderPathControl()
        Me.pnlBasic.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.grpTextFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(257, 246)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(179, 246)
        '
        'pnlBasic
        '
        Me.pnlBasic.Controls.Add(Me.grpBasic)
        Me.pnlBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBasic.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasic.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlBasic.Name = "pnlBasic"
        Me.pnlBasic.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlBasic.Size = New System.Drawing.Size(344, 103)
        Me.pnlBasic.TabIndex = 4
        '
        'grpBasic
        '
        Me.grpBasic.Controls.Add(Me.lblItemType)
        Me.grpBasic.Controls.Add(Me.cboItemType)
        Me.grpBasic.Controls.Add(Me.lblUse)
        Me.grpBasic.Controls.Add(Me.lblName)
        Me.grpBasic.Controls.Add(Me.txtName)
        Me.grpBasic.Controls.Add(Me.chkUse)
        Me.grpBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpBasic.Location = New System.Drawing.Point(9, 6)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpBasic.Size = New System.Drawing.Size(326, 94)
        Me.grpBasic.TabIndex = 0
        Me.grpBasic.TabStop = False
        Me.grpBasic.Text = "基本情報"
        '
        'lblItemType
        '
        Me.lblItemType.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblItemType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblItemType.Location = New System.Drawing.Point(9, 65)
        Me.lblItemType.Margin = New System.Windows.Forms.Padding(3)
        Me.lblItemType.Name = "lblItemType"
        Me.lblItemType.Size = New System.Drawing.Size(75, 20)
        Me.lblItemType.TabIndex = 50
        Me.lblItemType.Text = "種類"
        Me.lblItemType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboItemType
        '
        Me.cboItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemType.FormattingEnabled = True
        Me.cboItemType.Location = New System.Drawing.Point(87, 65)
        Me.cboItemType.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboItemType.Name = "cboItemType"
        Me.cboItemType.Size = New System.Drawing.Size(121, 20)
        Me.cboItemType.TabIndex = 3
        '
        'lblUse
        '
        Me.lblUse.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUse.Location = New System.Drawing.Point(9, 18)
        Me.lblUse.Margin = New System.Windows.Forms.Padding(3)
        Me.lblUse.Name = "lblUse"
        Me.lblUse.Size = New System.Drawing.Size(75, 19)
        Me.lblUse.TabIndex = 33
        Me.lblUse.Text = "使用"
        Me.lblUse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Location = New System.Drawing.Point(9, 40)
        Me.lblName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(75, 19)
        Me.lblName.TabIndex = 20
        Me.lblName.Text = "出力名"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtName.Location = New System.Drawing.Point(87, 40)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(230, 19)
        Me.txtName.TabIndex = 1
        '
        'chkUse
        '
        Me.chkUse.AutoSize = True
        Me.chkUse.Checked = True
        Me.chkUse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse.Location = New System.Drawing.Point(90, 20)
        Me.chkUse.Margin = New System.Windows.Forms.Padding(3, 5, 3, 2)
        Me.chkUse.Name = "chkUse"
        Me.chkUse.Size = New System.Drawing.Size(118, 16)
        Me.chkUse.TabIndex = 0
        Me.chkUse.Text = "この項目を使用する"
        Me.chkUse.UseVisualStyleBackColor = True
        '
        'btnTextFileText
        '
        Me.btnTextFileText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTextFileText.Location = New System.Drawing.Point(257, 65)
        Me.btnTextFileText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnTextFileText.Name = "btnTextFileText"
        Me.btnTextFileText.Size = New System.Drawing.Size(60, 23)
        Me.btnTextFileText.TabIndex = 52
        Me.btnTextFileText.TabStop = False
        Me.btnTextFileText.Text = "編集..."
        Me.btnTextFileText.UseVisualStyleBackColor = True
        '
        'cboTextFileText
        '
        Me.cboTextFileText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTextFileText.FormattingEnabled = True
        Me.cboTextFileText.Location = New System.Drawing.Point(87, 67)
        Me.cboTextFileText.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboTextFileText.Name = "cboTextFileText"
        Me.cboTextFileText.Size = New System.Drawing.Size(167, 20)
        Me.cboTextFileText.TabIndex = 51
        '
        'lblTextFileText
        '
        Me.lblTextFileText.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileText.Location = New System.Drawing.Point(9, 67)
        Me.lblTextFileText.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextFileText.Name = "lblTextFileText"
        Me.lblTextFileText.Size = New System.Drawing.Size(75, 20)
        Me.lblTextFileText.TabIndex = 53
        Me.lblTextFileText.Text = "テキスト"
        Me.lblTextFileText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlType
        '
        Me.pnlType.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlType.Controls.Add(Me.grpTextFile)
        Me.pnlType.Location = New System.Drawing.Point(0, 103)
        Me.pnlType.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Padding = New System.Windows.Forms.Padding(9, 6, 9, 9)
        Me.pnlType.Size = New System.Drawing.Size(344, 140)
        Me.pnlType.TabIndex = 5
        '
        'grpTextFile
        '
        Me.grpTextFile.Controls.Add(Me.btnTextFileText)
        Me.grpTextFile.Controls.Add(Me.btnTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.cboTextFileText)
        Me.grpTextFile.Controls.Add(Me.lblTextFileText)
        Me.grpTextFile.Controls.Add(Me.lblTextFileFolderPath)
        Me.grpTextFile.Controls.Add(Me.cboTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.lblTextFileFileName)
        Me.grpTextFile.Controls.Add(Me.ucTextFileFolderPath)
        Me.grpTextFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTextFile.Location = New System.Drawing.Point(9, 6)
        Me.grpTextFile.Name = "grpTextFile"
        Me.grpTextFile.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpTextFile.Size = New System.Drawing.Size(326, 125)
        Me.grpTextFile.TabIndex = 1
        Me.grpTextFile.TabStop = False
        Me.grpTextFile.Text = "テキストファイル保存"
        '
        'btnTextFileFileName
        '
        Me.btnTextFileFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTextFileFileName.Location = New System.Drawing.Point(257, 39)
        Me.btnTextFileFileName.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnTextFileFileName.Name = "btnTextFileFileName"
        Me.btnTextFileFileName.Size = New System.Drawing.Size(60, 23)
        Me.btnTextFileFileName.TabIndex = 2
        Me.btnTextFileFileName.TabStop = False
        Me.btnTextFileFileName.Text = "参照..."
        Me.btnTextFileFileName.UseVisualStyleBackColor = True
        '
        'lblTextFileFolderPath
        '
        Me.lblTextFileFolderPath.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileFolderPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileFolderPath.Location = New System.Drawing.Point(9, 18)
        Me.lblTextFileFolderPath.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTextFileFolderPath.Name = "lblTextFileFolderPath"
        Me.lblTextFileFolderPath.Size = New System.Drawing.Size(75, 19)
        Me.lblTextFileFolderPath.TabIndex = 60
        Me.lblTextFileFolderPath.Text = "フォルダ"
        Me.lblTextFileFolderPath.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTextFileFileName
        '
        Me.cboTextFileFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTextFileFileName.FormattingEnabled = True
        Me.cboTextFileFileName.Location = New System.Drawing.Point(87, 40)
        Me.cboTextFileFileName.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboTextFileFileName.Name = "cboTextFileFileName"
        Me.cboTextFileFileName.Size = New System.Drawing.Size(167, 20)
        Me.cboTextFileFileName.TabIndex = 1
        '
        'lblTextFileFileName
        '
        Me.lblTextFileFileName.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTextFileFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTextFileFileName.Location = New System.Drawing.Point(9, 40)
        Me.lblTextFileFileName.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblTextFileFileName.Name = "lblTextFileFileName"
        Me.lblTextFileFileName.Size = New System.Drawing.Size(75, 20)
        Me.lblTextFileFileName.TabIndex = 6
        Me.lblTextFileFileName.Text = "ファイル名"
        Me.lblTextFileFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucTextFileFolderPath
        '
        Me.ucTextFileFolderPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTextFileFolderPath.Description = "フォルダの選択"
        Me.ucTextFileFolderPath.FolderPath = ""
        Me.ucTextFileFolderPath.Location = New System.Drawing.Point(87, 16)
        Me.ucTextFileFolderPath.Margin = New System.Windows.Forms.Padding(0, 1, 3, 1)
        Me.ucTextFileFolderPath.Name = "ucTextFileFolderPath"
        Me.ucTextFileFolderPath.Size = New System.Drawing.Size(230, 23)
        Me.ucTextFileFolderPath.TabIndex = 0
        '
        'frmOutputItemEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(344, 281)
        Me.Controls.Add(Me.pnlType)
        Me.Controls.Add(Me.pnlBasic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 290)
        Me.Name = "frmOutputItemEdit"
        Me.ShowInTaskbar = False
        Me.Text = "出力項目設定"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlBasic, 0)
        Me.Controls.SetChildIndex(Me.pnlType, 0)
        Me.pnlBasic.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.grpTextFile.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBasic As System.Windows.Forms.Panel
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents lblItemType As System.Windows.Forms.Label
    Friend WithEvents cboItemType As System.Windows.Forms.ComboBox
    Friend WithEvents lblUse As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents btnTextFileText As ButtonEx
    Friend WithEvents cboTextFileText As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextFileText As System.Windows.Forms.Label
    Friend WithEvents pnlType As System.Windows.Forms.Panel
    Friend WithEvents grpTextFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnTextFileFileName As ButtonEx
    Friend WithEvents lblTextFileFolderPath As System.Windows.Forms.Label
    Friend WithEvents cboTextFileFileName As System.Windows.Forms.ComboBox
    Friend WithEvents lblTextFileFileName As System.Windows.Forms.Label
    Friend WithEvents ucTextFileFolderPath As FolderPathControl
End Class
