<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextListEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTextListEdit))
        Me.btnSaveFile = New ButtonEx()
        Me.btnLoadFile = New ButtonEx()
        Me.lstText = New ucTextList()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(377, 286)
        Me.btnCancel.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(299, 286)
        Me.btnOK.TabIndex = 3
        '
        'btnSaveFile
        '
        Me.btnSaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveFile.Location = New System.Drawing.Point(105, 286)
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
        Me.btnLoadFile.Location = New System.Drawing.Point(12, 286)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(90, 23)
        Me.btnLoadFile.TabIndex = 1
        Me.btnLoadFile.TabStop = False
        Me.btnLoadFile.Text = "ファイル読込..."
        Me.btnLoadFile.UseVisualStyleBackColor = True
        '
        'lstText
        '
        Me.lstText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstText.LoadFileButton = Me.btnLoadFile
        Me.lstText.Location = New System.Drawing.Point(12, 12)
        Me.lstText.Name = "lstText"
        Me.lstText.SaveFileButton = Me.btnSaveFile
        Me.lstText.Size = New System.Drawing.Size(440, 268)
        Me.lstText.TabIndex = 0
        '
        'frmTextListEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 321)
        Me.Controls.Add(Me.lstText)
        Me.Controls.Add(Me.btnSaveFile)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(380, 240)
        Me.Name = "frmTextListEdit"
        Me.ShowInTaskbar = False
        Me.Text = "テキストリスト編集"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnLoadFile, 0)
        Me.Controls.SetChildIndex(Me.btnSaveFile, 0)
        Me.Controls.SetChildIndex(Me.lstText, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSaveFile As ButtonEx
    Friend WithEvents btnLoadFile As ButtonEx
    Friend WithEvents lstText As ucTextList
End Class
