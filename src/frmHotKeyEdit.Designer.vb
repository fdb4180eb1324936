Partial Class frmHotKeyEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHotKeyEdit))
        Me.pnlHotKey = New System.Windows.Forms.Panel
        Me.grpHotKey = New System.Windows.Forms.GroupBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.chkAlt = New System.Windows.Forms.CheckBox
        Me.chkShift = New System.Windows.Forms.CheckBox
        Me.chkCtrl = New System.Windows.Forms.CheckBox
        Me.chkWin = New System.Windows.Forms.CheckBox
        Me.lblModifiers = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.cboKey = New System.Windows.Forms.ComboBox
        Me.pnlHotKey.SuspendLayout()
        Me.grpHotKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(217, 166)
        Me.btnCancel.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(139, 166)
        Me.btnOK.TabIndex = 1
        '
        'pnlHotKey
        '
        Me.pnlHotKey.Controls.Add(Me.grpHotKey)
        Me.pnlHotKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHotKey.Location = New System.Drawing.Point(0, 0)
        Me.pnlHotKey.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.pnlHotKey.Name = "pnlHotKey"
        Me.pnlHotKey.Padding = New System.Windows.Forms.Padding(9, 6, 9, 3)
        Me.pnlHotKey.Size = New System.Drawing.Size(304, 154)
        Me.pnlHotKey.TabIndex = 0
        '
        'grpHotKey
        '
        Me.grpHotKey.Controls.Add(Me.btnReset)
        Me.grpHotKey.Controls.Add(Me.chkAlt)
        Me.grpHotKey.Controls.Add(Me.chkShift)
        Me.grpHotKey.Controls.Add(Me.chkCtrl)
        Me.grpHotKey.Controls.Add(Me.chkWin)
        Me.grpHotKey.Controls.Add(Me.lblModifiers)
        Me.grpHotKey.Controls.Add(Me.lblKey)
        Me.grpHotKey.Controls.Add(Me.cboKey)
        Me.grpHotKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpHotKey.Location = New System.Drawing.Point(9, 6)
        Me.grpHotKey.Name = "grpHotKey"
        Me.grpHotKey.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.grpHotKey.Size = New System.Drawing.Size(286, 145)
        Me.grpHotKey.TabIndex = 0
        Me.grpHotKey.TabStop = False
        Me.grpHotKey.Text = "ホットキー"
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(202, 111)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 24)
        Me.btnReset.TabIndex = 5
        Me.btnReset.Text = "リセット"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'chkAlt
        '
        Me.chkAlt.AutoSize = True
        Me.chkAlt.Location = New System.Drawing.Point(90, 89)
        Me.chkAlt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkAlt.Name = "chkAlt"
        Me.chkAlt.Size = New System.Drawing.Size(39, 16)
        Me.chkAlt.TabIndex = 3
        Me.chkAlt.Text = "Alt"
        Me.chkAlt.UseVisualStyleBackColor = True
        '
        'chkShift
        '
        Me.chkShift.AutoSize = True
        Me.chkShift.Location = New System.Drawing.Point(90, 66)
        Me.chkShift.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkShift.Name = "chkShift"
        Me.chkShift.Size = New System.Drawing.Size(48, 16)
        Me.chkShift.TabIndex = 2
        Me.chkShift.Text = "Shift"
        Me.chkShift.UseVisualStyleBackColor = True
        '
        'chkCtrl
        '
        Me.chkCtrl.AutoSize = True
        Me.chkCtrl.Location = New System.Drawing.Point(90, 43)
        Me.chkCtrl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 5)
        Me.chkCtrl.Name = "chkCtrl"
        Me.chkCtrl.Size = New System.Drawing.Size(43, 16)
        Me.chkCtrl.TabIndex = 1
        Me.chkCtrl.Text = "Ctrl"
        Me.chkCtrl.UseVisualStyleBackColor = True
        '
        'chkWin
        '
        Me.chkWin.AutoSize = True
        Me.chkWin.Location = New System.Drawing.Point(90, 20)
        Me.chkWin.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkWin.Name = "chkWin"
        Me.chkWin.Size = New System.Drawing.Size(42, 16)
        Me.chkWin.TabIndex = 0
        Me.chkWin.Text = "Win"
        Me.chkWin.UseVisualStyleBackColor = True
        '
        'lblModifiers
        '
        Me.lblModifiers.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblModifiers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModifiers.Location = New System.Drawing.Point(9, 18)
        Me.lblModifiers.Margin = New System.Windows.Forms.Padding(3)
        Me.lblModifiers.Name = "lblModifiers"
        Me.lblModifiers.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblModifiers.Size = New System.Drawing.Size(75, 93)
        Me.lblModifiers.TabIndex = 0
        Me.lblModifiers.Text = "修飾子"
        Me.lblModifiers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKey
        '
        Me.lblKey.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKey.Location = New System.Drawing.Point(9, 114)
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
        Me.cboKey.Location = New System.Drawing.Point(87, 113)
        Me.cboKey.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboKey.Name = "cboKey"
        Me.cboKey.Size = New System.Drawing.Size(112, 20)
        Me.cboKey.TabIndex = 4
        '
        'frmHotKeyEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(304, 201)
        Me.Controls.Add(Me.pnlHotKey)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 240)
        Me.Name = "frmHotKeyEdit"
        Me.ShowInTaskbar = False
        Me.Text = "ホットキー設定"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.pnlHotKey, 0)
        Me.pnlHotKey.ResumeLayout(False)
        Me.grpHotKey.ResumeLayout(False)
        Me.grpHotKey.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHotKey As System.Windows.Forms.Panel
    Friend WithEvents grpHotKey As System.Windows.Forms.GroupBox
    Friend WithEvents lblModifiers As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents cboKey As System.Windows.Forms.ComboBox
    Friend WithEvents chkAlt As System.Windows.Forms.CheckBox
    Friend WithEvents chkShift As System.Windows.Forms.CheckBox
    Friend WithEvents chkCtrl As System.Windows.Forms.CheckBox
    Friend WithEvents chkWin As System.Windows.Forms.CheckBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
End Class
