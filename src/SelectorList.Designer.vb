<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorList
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbo = New ComboBoxEx()
        Me.SuspendLayout()
        '
        'cbo
        '
        Me.cbo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbo.FormattingEnabled = True
        Me.cbo.Location = New System.Drawing.Point(0, 2)
        Me.cbo.Margin = New System.Windows.Forms.Padding(0)
        Me.cbo.Name = "cbo"
        Me.cbo.Size = New System.Drawing.Size(349, 29)
        Me.cbo.TabIndex = 0
        '
        'SelectorList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.cbo)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SelectorList"
        Me.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Size = New System.Drawing.Size(349, 33)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbo As ComboBoxEx

End Class
