<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectorTextEdit
  Inherits System.Windows.Forms.Form

#Region "自動生成"

  ''' <summary>
  ''' 必要なデザイナー変数です。
  ''' </summary>
  Private components As System.ComponentModel.IContainer = Nothing

  ''' <summary>
  ''' 使用中のリソースをすべてクリーンアップします。
  ''' </summary>
  ''' <param name="disposing">マネージ リソースが破棄される場合 true、破棄されない場合は false です。</param>
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso (Not components Is Nothing) Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  ''' <summary>
  ''' デザイナー サポートに必要なメソッドです。コード エディターでの変更は行わないでください。
  ''' </summary>
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.btnClose = New ButtonEx
    Me.txt = New System.Windows.Forms.TextBox
    Me.SuspendLayout()
    '
    'btnClose
    '
    Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnClose.Location = New System.Drawing.Point(197, 226)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(75, 23)
    Me.btnClose.TabIndex = 3
    Me.btnClose.Text = "閉じる"
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'txt
    '
    Me.txt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txt.Location = New System.Drawing.Point(12, 12)
    Me.txt.Multiline = True
    Me.txt.Name = "txt"
    Me.txt.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.txt.Size = New System.Drawing.Size(260, 208)
    Me.txt.TabIndex = 4
    '
    'frmSelectorTextEdit
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.ClientSize = New System.Drawing.Size(284, 261)
    Me.Controls.Add(Me.txt)
    Me.Controls.Add(Me.btnClose)
    Me.Name = "frmSelectorTextEdit"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
    Me.Text = "テキスト変更"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Protected WithEvents btnClose As ButtonEx
  Friend WithEvents txt As System.Windows.Forms.TextBox


#End Region

End Class
