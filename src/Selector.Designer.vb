<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Selector
  Inherits System.Windows.Forms.UserControl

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
    Me.SuspendLayout()
    '
    'Selector
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.Name = "Selector"
    Me.Size = New System.Drawing.Size(300, 300)
    Me.ResumeLayout(False)

  End Sub
#End Region

End Class
