Partial Class frmTC_Manager
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnAutoSet As System.Windows.Forms.Button
    Friend WithEvents picForum As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sbpTips As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTC_Manager))
        Me.stbStatus = New System.Windows.Forms.StatusBar
        Me.sbpTips = New System.Windows.Forms.StatusBarPanel
        Me.sbpTime = New System.Windows.Forms.StatusBarPanel
        Me.btnAutoSet = New System.Windows.Forms.Button
        Me.picForum = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnAbout = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.sbpTips, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'stbStatus
        '
        Me.stbStatus.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.stbStatus.Location = New System.Drawing.Point(0, 215)
        Me.stbStatus.Name = "stbStatus"
        Me.stbStatus.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpTips, Me.sbpTime})
        Me.stbStatus.ShowPanels = True
        Me.stbStatus.Size = New System.Drawing.Size(186, 16)
        Me.stbStatus.TabIndex = 1
        '
        'sbpTips
        '
        Me.sbpTips.Width = 85
        '
        'sbpTime
        '
        Me.sbpTime.Width = 80
        '
        'btnAutoSet
        '
        Me.btnAutoSet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAutoSet.Location = New System.Drawing.Point(16, 24)
        Me.btnAutoSet.Name = "btnAutoSet"
        Me.btnAutoSet.Size = New System.Drawing.Size(136, 40)
        Me.btnAutoSet.TabIndex = 1
        Me.btnAutoSet.Text = "智能设置向导(&W)"
        '
        'picForum
        '
        Me.picForum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picForum.Image = CType(resources.GetObject("picForum.Image"), System.Drawing.Image)
        Me.picForum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picForum.Location = New System.Drawing.Point(8, 144)
        Me.picForum.Name = "picForum"
        Me.picForum.Size = New System.Drawing.Size(176, 64)
        Me.picForum.TabIndex = 4
        Me.picForum.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAutoSet)
        Me.GroupBox1.Controls.Add(Me.btnAbout)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 136)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PPPoE设置向导"
        '
        'btnAbout
        '
        Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAbout.Location = New System.Drawing.Point(16, 80)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(136, 40)
        Me.btnAbout.TabIndex = 2
        Me.btnAbout.Text = "关于(&A)"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'frmTC_Manager
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(186, 231)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.picForum)
        Me.Controls.Add(Me.stbStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTC_Manager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TC ADSL配置"
        CType(Me.sbpTips, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
