Partial Class frmPlayerList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayerList))
        Me.btnSaveFile = New ButtonEx
        Me.btnLoadFile = New ButtonEx
        Me.ucPlayerManager = New ucPlayerManager
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(377, 406)
        Me.btnCancel.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(299, 406)
        Me.btnOK.TabIndex = 3
        '
        'btnSaveFile
        '
        Me.btnSaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveFile.Location = New System.Drawing.Point(105, 406)
        Me.btnSaveFile.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnSaveFile.Name = "btnSaveFile"
        Me.btnSaveFile.Size = New System.Drawing.Size(90, 23)
        Me.btnSaveFile.TabIndex = 2
        Me.btnSaveFile.TabStop = False
        Me.btnSaveFile.Text = "ファイル保存..."
        Me.btnSaveFile.UseVisualStyleBackColor = True
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLoadFile.Location = New System.Drawing.Point(12, 406)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(90, 23)
        Me.btnLoadFile.TabIndex = 1
        Me.btnLoadFile.TabStop = False
        Me.btnLoadFile.Text = "ファイル読込..."
        Me.btnLoadFile.UseVisualStyleBackColor = True
        '
        'ucPlayerManager
        '
        Me.ucPlayerManager.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucPlayerManager.Location = New System.Drawing.Point(12, 12)
        Me.ucPlayerManager.Name = "ucPlayerManager"
        Me.ucPlayerManager.Size = New System.Drawing.Size(440, 388)
        Me.ucPlayerManager.TabIndex = 0
        '
        'frmPlayerList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.ucPlayerManager)
        Me.Controls.Add(Me.btnSaveFile)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayerList"
        Me.ShowInTaskbar = False
        Me.Text = "プレイヤーリストの編集"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnLoadFile, 0)
        Me.Controls.SetChildIndex(Me.btnSaveFile, 0)
        Me.Controls.SetChildIndex(Me.ucPlayerManager, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSaveFile As ButtonEx
    Friend WithEvents btnLoadFile As ButtonEx
    Friend WithEvents ucPlayerManager As ucPlayerManager
End Class
