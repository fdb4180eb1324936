<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmView
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container
        Me.cm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miName = New System.Windows.Forms.ToolStripMenuItem
        Me.miSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.miTopMost = New System.Windows.Forms.ToolStripMenuItem
        Me.miLocationLock = New System.Windows.Forms.ToolStripMenuItem
        Me.miSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.miSaveImage = New System.Windows.Forms.ToolStripMenuItem
        Me.miRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.miSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.miHide = New System.Windows.Forms.ToolStripMenuItem
        Me.timCheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.miSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.wb = New WebBrowserEx
        Me.cm.SuspendLayout()
        Me.SuspendLayout()
        '
        'cm
        '
        Me.cm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miName, Me.miSep1, Me.miTopMost, Me.miLocationLock, Me.miSep2, Me.miSaveImage, Me.miRefresh, Me.miSettings, Me.miSep3, Me.miHide})
        Me.cm.Name = "cm"
        Me.cm.Size = New System.Drawing.Size(162, 198)
        '
        'miName
        '
        Me.miName.Enabled = False
        Me.miName.Name = "miName"
        Me.miName.Size = New System.Drawing.Size(161, 22)
        Me.miName.Text = "Name"
        '
        'miSep1
        '
        Me.miSep1.Name = "miSep1"
        Me.miSep1.Size = New System.Drawing.Size(158, 6)
        '
        'miTopMost
        '
        Me.miTopMost.CheckOnClick = True
        Me.miTopMost.Name = "miTopMost"
        Me.miTopMost.Size = New System.Drawing.Size(161, 22)
        Me.miTopMost.Text = "最前面に表示(&T)"
        '
        'miLocationLock
        '
        Me.miLocationLock.CheckOnClick = True
        Me.miLocationLock.Name = "miLocationLock"
        Me.miLocationLock.Size = New System.Drawing.Size(161, 22)
        Me.miLocationLock.Text = "位置ロック(&L)"
        '
        'miSep2
        '
        Me.miSep2.Name = "miSep2"
        Me.miSep2.Size = New System.Drawing.Size(158, 6)
        '
        'miSaveImage
        '
        Me.miSaveImage.Name = "miSaveImage"
        Me.miSaveImage.Size = New System.Drawing.Size(161, 22)
        Me.miSaveImage.Text = "画像出力(&I)..."
        '
        'miRefresh
        '
        Me.miRefresh.Name = "miRefresh"
        Me.miRefresh.Size = New System.Drawing.Size(161, 22)
        Me.miRefresh.Text = "表示更新(&R)"
        '
        'miSep3
        '
        Me.miSep3.Name = "miSep3"
        Me.miSep3.Size = New System.Drawing.Size(158, 6)
        '
        'miHide
        '
        Me.miHide.Name = "miHide"
        Me.miHide.Size = New System.Drawing.Size(161, 22)
        Me.miHide.Text = "非表示にする(&X)"
        '
        'timCheckUpdate
        '
        '
        'miSettings
        '
        Me.miSettings.Name = "miSettings"
        Me.miSettings.Size = New System.Drawing.Size(161, 22)
        Me.miSettings.Text = "設定(&S)..."
        '
        'wb
        '
        Me.wb.AllowWebBrowserDrop = False
        Me.wb.ContextMenuStrip = Me.cm
        Me.wb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb.IsWebBrowserContextMenuEnabled = False
        Me.wb.Location = New System.Drawing.Point(0, 0)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.ScriptErrorsSuppressed = True
        Me.wb.ScrollBarsEnabled = False
        Me.wb.Size = New System.Drawing.Size(160, 120)
        Me.wb.TabIndex = 1
        Me.wb.TabStop = False
        Me.wb.Visible = False
        Me.wb.WebBrowserShortcutsEnabled = False
        '
        'frmView
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(160, 120)
        Me.ContextMenuStrip = Me.cm
        Me.ControlBox = False
        Me.Controls.Add(Me.wb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmView"
        Me.cm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cm As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miTopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLocationLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miSaveImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents timCheckUpdate As System.Windows.Forms.Timer
    Friend WithEvents wb As WebBrowserEx
    Friend WithEvents miRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSettings As System.Windows.Forms.ToolStripMenuItem
End Class
