Partial Class frmTelnet
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '为 Windows 窗体设计器所必需
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtPrompt As System.Windows.Forms.TextBox
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    '注意: 以下过程为 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtPrompt = New System.Windows.Forms.TextBox
        Me.btnFinish = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtPrompt
        '
        Me.txtPrompt.BackColor = System.Drawing.Color.White
        Me.txtPrompt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPrompt.HideSelection = False
        Me.txtPrompt.Location = New System.Drawing.Point(0, 0)
        Me.txtPrompt.Multiline = True
        Me.txtPrompt.Name = "txtPrompt"
        Me.txtPrompt.ReadOnly = True
        Me.txtPrompt.Size = New System.Drawing.Size(296, 160)
        Me.txtPrompt.TabIndex = 0
        Me.txtPrompt.Text = ""
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.SystemColors.Control
        Me.btnFinish.Enabled = False
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFinish.Location = New System.Drawing.Point(96, 168)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(104, 32)
        Me.btnFinish.TabIndex = 1
        Me.btnFinish.Text = "完成(&F)"
        '
        'frmTelnet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(296, 215)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.txtPrompt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmTelnet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "配置进行中请稍候"
        Me.ResumeLayout(False)

    End Sub

End Class
