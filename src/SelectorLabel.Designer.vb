<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorLabel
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
    Me.lbl = New System.Windows.Forms.Label
    Me.txtHeight = New System.Windows.Forms.TextBox
    Me.SuspendLayout()
    '
    'lbl
    '
    Me.lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lbl.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lbl.Location = New System.Drawing.Point(0, 2)
    Me.lbl.Name = "lbl"
    Me.lbl.Size = New System.Drawing.Size(240, 28)
    Me.lbl.TabIndex = 0
    Me.lbl.Text = "Label1"
    Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtHeight
    '
    Me.txtHeight.Location = New System.Drawing.Point(0, 2)
    Me.txtHeight.Name = "txtHeight"
    Me.txtHeight.Size = New System.Drawing.Size(24, 28)
    Me.txtHeight.TabIndex = 1
    Me.txtHeight.Visible = False
    '
    'SelectorLabel
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.Controls.Add(Me.txtHeight)
    Me.Controls.Add(Me.lbl)
    Me.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Name = "SelectorLabel"
    Me.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
    Me.Size = New System.Drawing.Size(240, 32)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Protected WithEvents lbl As System.Windows.Forms.Label
  Friend WithEvents txtHeight As System.Windows.Forms.TextBox

#End Region

End Class
