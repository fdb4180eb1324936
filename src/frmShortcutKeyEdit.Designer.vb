<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShortcutKeyEdit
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShortcutKeyEdit))
        Me.pnlShortcutKey = New System.Windows.Forms.Panel()
        Me.grpShortcutKey = New System.Windows.Forms.GroupBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.chkAlt = New System.Windows.Forms.CheckBox()
        Me.chkShift = New System.Windows.Forms.CheckBox()
        Me.chkCtrl = New System.Windows.Forms.CheckBox()
        Me.lblModifiers = New System.Windows.Forms.Label()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.cboKey = New System.Windows.Forms.ComboBox()
        Me.pnlShortcutKey.SuspendLayout()
        Me.grpShortcutKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(217, 136)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(139, 136)
        Me.btnOK.TabIndex = 1
        '
        'pnlShortcutKey
        '
        Me.pnlShortcutKey.Controls.Add(Me.grpShortcutKey)
        Me.pnlShortcutKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlShortcutKey.Location = New System.Drawing.Point(0, 0)
        Me.pnlShortcutKey.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlShortcutKey.Name = "pnlShortcutKey"
        Me.pnlShortcutKey.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlShortcutKey.Size = New System.Drawing.Size(304, 128)
        Me.pnlShortcutKey.TabIndex = 0
        '
        'grpShortcutKey
        '
        Me.grpShortcutKey.Controls.Add(Me.btnReset)
        Me.grpShortcutKey.Controls.Add(Me.chkAlt)
        Me.grpShortcutKey.Controls.Add(Me.chkShift)
        Me.grpShortcutKey.Controls.Add(Me.chkCtrl)
        Me.grpShortcutKey.Controls.Add(Me.lblModifiers)
        Me.grpShortcutKey.Controls.Add(Me.lblKey)
        Me.grpShortcutKey.Controls.Add(Me.cboKey)
        Me.grpShortcutKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpShortcutKey.Location = New System.Drawing.Point(9, 6)
        Me.grpShortcutKey.Name = "grpShortcutKey"
        Me.grpShortcutKey.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpShortcutKey.Size = New System.Drawing.Size(286, 119)
        Me.grpShortcutKey.TabIndex = 0
        Me.grpShortcutKey.TabStop = False
        Me.grpShortcutKey.Text = "ショートカットキー"
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(202, 85)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 24)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "リセット"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'chkAlt
        '
        Me.chkAlt.AutoSize = True
        Me.chkAlt.Location = New System.Drawing.Point(90, 66)
        Me.chkAlt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkAlt.Name = "chkAlt"
        Me.chkAlt.Size = New System.Drawing.Size(39, 16)
        Me.chkAlt.TabIndex = 2
        Me.chkAlt.Text = "Alt"
        Me.chkAlt.UseVisualStyleBackColor = True
        '
        'chkShift
        '
        Me.chkShift.AutoSize = True
        Me.chkShift.Location = New System.Drawing.Point(90, 43)
        Me.chkShift.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkShift.Name = "chkShift"
        Me.chkShift.Size = New System.Drawing.Size(48, 16)
        Me.chkShift.TabIndex = 1
        Me.chkShift.Text = "Shift"
        Me.chkShift.UseVisualStyleBackColor = True
        '
        'chkCtrl
        '
        Me.chkCtrl.AutoSize = True
        Me.chkCtrl.Location = New System.Drawing.Point(90, 20)
        Me.chkCtrl.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkCtrl.Name = "chkCtrl"
        Me.chkCtrl.Size = New System.Drawing.Size(43, 16)
        Me.chkCtrl.TabIndex = 0
        Me.chkCtrl.Text = "Ctrl"
        Me.chkCtrl.UseVisualStyleBackColor = True
        '
        'lblModifiers
        '
        Me.lblModifiers.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblModifiers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModifiers.Location = New System.Drawing.Point(9, 18)
        Me.lblModifiers.Margin = New System.Windows.Forms.Padding(3)
        Me.lblModifiers.Name = "lblModifiers"
        Me.lblModifiers.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblModifiers.Size = New System.Drawing.Size(75, 66)
        Me.lblModifiers.TabIndex = 0
        Me.lblModifiers.Text = "修飾子"
        Me.lblModifiers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKey
        '
        Me.lblKey.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKey.Location = New System.Drawing.Point(9, 87)
        Me.lblKey.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblKey.Size = New System.Drawing.Size(75, 19)
        Me.lblKey.TabIndex = 1
        Me.lblKey.Text = "キー"
        Me.lblKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboKey
        '
        Me.cboKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKey.FormattingEnabled = True
        Me.cboKey.Items.AddRange(New Object() {"全てのプレイヤー名を消去する", "[A]のプレイヤー名を消去する", "[A]のプレイヤー名にフォーカスを当てる", "[A]と[B]のプレイヤー名を入れ替える"})
        Me.cboKey.Location = New System.Drawing.Point(87, 87)
        Me.cboKey.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.cboKey.Name = "cboKey"
        Me.cboKey.Size = New System.Drawing.Size(112, 20)
        Me.cboKey.TabIndex = 3
        '
        'frmShortcutKeyEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(304, 171)
        Me.Controls.Add(Me.pnlShortcutKey)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 210)
        Me.Name = "frmShortcutKeyEdit"
        Me.ShowInTaskbar = False
        Me.Text = "ショートカットキー設定"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlShortcutKey, 0)
        Me.pnlShortcutKey.ResumeLayout(False)
        Me.grpShortcutKey.ResumeLayout(False)
        Me.grpShortcutKey.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlShortcutKey As System.Windows.Forms.Panel
    Friend WithEvents grpShortcutKey As System.Windows.Forms.GroupBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents chkAlt As System.Windows.Forms.CheckBox
    Friend WithEvents chkShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkCtrl As System.Windows.Forms.CheckBox
    Friend WithEvents lblModifiers As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents cboKey As System.Windows.Forms.ComboBox
End Class
