<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridViewController
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント コンポジションをクリーンアップするために dispose をオーバーライドします。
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
        Me.pnlAdd = New System.Windows.Forms.Panel
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.pnlDel = New System.Windows.Forms.Panel
        Me.pnlUp = New System.Windows.Forms.Panel
        Me.pnlDown = New System.Windows.Forms.Panel
        Me.pnlOther = New System.Windows.Forms.Panel
        Me.pnlCopy = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnCopy = New ButtonEx
        Me.btnDown = New ButtonEx
        Me.btnUp = New ButtonEx
        Me.btnDel = New ButtonEx
        Me.btnEdit = New ButtonEx
        Me.btnAdd = New ButtonEx
        Me.pnlAdd.SuspendLayout()
        Me.pnlEdit.SuspendLayout()
        Me.pnlDel.SuspendLayout()
        Me.pnlUp.SuspendLayout()
        Me.pnlDown.SuspendLayout()
        Me.pnlOther.SuspendLayout()
        Me.pnlCopy.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlAdd
        '
        Me.pnlAdd.Controls.Add(Me.btnAdd)
        Me.pnlAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlAdd.Location = New System.Drawing.Point(0, 0)
        Me.pnlAdd.Name = "pnlAdd"
        Me.pnlAdd.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.pnlAdd.Size = New System.Drawing.Size(57, 23)
        Me.pnlAdd.TabIndex = 0
        '
        'pnlEdit
        '
        Me.pnlEdit.Controls.Add(Me.btnEdit)
        Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlEdit.Location = New System.Drawing.Point(57, 0)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.pnlEdit.Size = New System.Drawing.Size(57, 23)
        Me.pnlEdit.TabIndex = 1
        '
        'pnlDel
        '
        Me.pnlDel.Controls.Add(Me.btnDel)
        Me.pnlDel.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDel.Location = New System.Drawing.Point(114, 0)
        Me.pnlDel.Name = "pnlDel"
        Me.pnlDel.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.pnlDel.Size = New System.Drawing.Size(57, 23)
        Me.pnlDel.TabIndex = 2
        '
        'pnlUp
        '
        Me.pnlUp.Controls.Add(Me.btnUp)
        Me.pnlUp.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlUp.Location = New System.Drawing.Point(171, 0)
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlUp.Size = New System.Drawing.Size(41, 23)
        Me.pnlUp.TabIndex = 3
        '
        'pnlDown
        '
        Me.pnlDown.Controls.Add(Me.btnDown)
        Me.pnlDown.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDown.Location = New System.Drawing.Point(212, 0)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.pnlDown.Size = New System.Drawing.Size(38, 23)
        Me.pnlDown.TabIndex = 4
        '
        'pnlOther
        '
        Me.pnlOther.Controls.Add(Me.lblMessage)
        Me.pnlOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOther.Location = New System.Drawing.Point(310, 0)
        Me.pnlOther.Name = "pnlOther"
        Me.pnlOther.Size = New System.Drawing.Size(118, 23)
        Me.pnlOther.TabIndex = 6
        '
        'pnlCopy
        '
        Me.pnlCopy.Controls.Add(Me.btnCopy)
        Me.pnlCopy.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCopy.Location = New System.Drawing.Point(250, 0)
        Me.pnlCopy.Name = "pnlCopy"
        Me.pnlCopy.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.pnlCopy.Size = New System.Drawing.Size(60, 23)
        Me.pnlCopy.TabIndex = 5
        Me.pnlCopy.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Location = New System.Drawing.Point(0, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(118, 23)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCopy
        '
        Me.btnCopy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCopy.Location = New System.Drawing.Point(3, 0)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(54, 23)
        Me.btnCopy.TabIndex = 5
        Me.btnCopy.TabStop = False
        Me.btnCopy.Text = "複製"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDown.Location = New System.Drawing.Point(0, 0)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(35, 23)
        Me.btnDown.TabIndex = 4
        Me.btnDown.TabStop = False
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnUp.Location = New System.Drawing.Point(3, 0)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(35, 23)
        Me.btnUp.TabIndex = 3
        Me.btnUp.TabStop = False
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDel.Location = New System.Drawing.Point(0, 0)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(54, 23)
        Me.btnDel.TabIndex = 2
        Me.btnDel.TabStop = False
        Me.btnDel.Text = "削除"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.Location = New System.Drawing.Point(0, 0)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(54, 23)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "変更"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.Location = New System.Drawing.Point(0, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(54, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "追加"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'DataGridViewController
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.pnlOther)
        Me.Controls.Add(Me.pnlCopy)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlUp)
        Me.Controls.Add(Me.pnlDel)
        Me.Controls.Add(Me.pnlEdit)
        Me.Controls.Add(Me.pnlAdd)
        Me.Name = "DataGridViewController"
        Me.Size = New System.Drawing.Size(428, 23)
        Me.pnlAdd.ResumeLayout(False)
        Me.pnlEdit.ResumeLayout(False)
        Me.pnlDel.ResumeLayout(False)
        Me.pnlUp.ResumeLayout(False)
        Me.pnlDown.ResumeLayout(False)
        Me.pnlOther.ResumeLayout(False)
        Me.pnlCopy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAdd As System.Windows.Forms.Panel
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents pnlDel As System.Windows.Forms.Panel
    Friend WithEvents pnlUp As System.Windows.Forms.Panel
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents pnlOther As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As ButtonEx
    Friend WithEvents btnEdit As ButtonEx
    Friend WithEvents btnDel As ButtonEx
    Friend WithEvents btnUp As ButtonEx
    Friend WithEvents btnDown As ButtonEx
    Friend WithEvents pnlCopy As System.Windows.Forms.Panel
    Friend WithEvents btnCopy As ButtonEx
    Friend WithEvents lblMessage As System.Windows.Forms.Label

End Class
