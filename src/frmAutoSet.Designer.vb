Partial Class frmAutoSet
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAutoSet))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblLoginUser = New System.Windows.Forms.Label
        Me.txtLoginPass = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtVPI = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVCI = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnVPIVCI = New System.Windows.Forms.Button
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.rbMonthly = New System.Windows.Forms.RadioButton
        Me.gpbUserType = New System.Windows.Forms.GroupBox
        Me.txtIdletime = New System.Windows.Forms.TextBox
        Me.lblIdletime = New System.Windows.Forms.Label
        Me.rbHourly = New System.Windows.Forms.RadioButton
        Me.lblSec = New System.Windows.Forms.Label
        Me.gpbADSAcc = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.gpbVPIVCI = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.gpbModemAcc = New System.Windows.Forms.GroupBox
        Me.txtIP4 = New System.Windows.Forms.TextBox
        Me.txtIP3 = New System.Windows.Forms.TextBox
        Me.txtIP2 = New System.Windows.Forms.TextBox
        Me.txtIP1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.pic1 = New System.Windows.Forms.PictureBox
        Me.pic2 = New System.Windows.Forms.PictureBox
        Me.pic3 = New System.Windows.Forms.PictureBox
        Me.pic4 = New System.Windows.Forms.PictureBox
        Me.btnFinish = New System.Windows.Forms.Button
        Me.txtLoginUser = New System.Windows.Forms.TextBox
        Me.gpbUserType.SuspendLayout()
        Me.gpbADSAcc.SuspendLayout()
        Me.gpbVPIVCI.SuspendLayout()
        Me.gpbModemAcc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(392, 26)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblLoginUser
        '
        Me.lblLoginUser.AccessibleName = ""
        Me.lblLoginUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLoginUser.Location = New System.Drawing.Point(24, 24)
        Me.lblLoginUser.Name = "lblLoginUser"
        Me.lblLoginUser.Size = New System.Drawing.Size(72, 24)
        Me.lblLoginUser.TabIndex = 1
        Me.lblLoginUser.Tag = ""
        Me.lblLoginUser.Text = "用户名(&U)："
        Me.lblLoginUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoginPass
        '
        Me.txtLoginPass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtLoginPass.Location = New System.Drawing.Point(264, 24)
        Me.txtLoginPass.MaxLength = 16
        Me.txtLoginPass.Name = "txtLoginPass"
        Me.txtLoginPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLoginPass.Size = New System.Drawing.Size(96, 21)
        Me.txtLoginPass.TabIndex = 4
        Me.txtLoginPass.Text = ""
        '
        'Label12
        '
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(200, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 24)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "密码(&P)："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVPI
        '
        Me.txtVPI.Location = New System.Drawing.Point(88, 40)
        Me.txtVPI.MaxLength = 3
        Me.txtVPI.Name = "txtVPI"
        Me.txtVPI.Size = New System.Drawing.Size(40, 21)
        Me.txtVPI.TabIndex = 11
        Me.txtVPI.Text = ""
        '
        'Label3
        '
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "请输入VPI和VCI参数（服务商提供）："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVCI
        '
        Me.txtVCI.Location = New System.Drawing.Point(184, 40)
        Me.txtVCI.MaxLength = 3
        Me.txtVCI.Name = "txtVCI"
        Me.txtVCI.Size = New System.Drawing.Size(40, 21)
        Me.txtVCI.TabIndex = 13
        Me.txtVCI.Text = ""
        '
        'Label4
        '
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(32, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 24)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "V&PI:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(136, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 24)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "V&CI:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnVPIVCI
        '
        Me.btnVPIVCI.BackColor = System.Drawing.SystemColors.Control
        Me.btnVPIVCI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVPIVCI.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnVPIVCI.Location = New System.Drawing.Point(240, 40)
        Me.btnVPIVCI.Name = "btnVPIVCI"
        Me.btnVPIVCI.Size = New System.Drawing.Size(136, 24)
        Me.btnVPIVCI.TabIndex = 14
        Me.btnVPIVCI.Text = "各地VPI/VCI查询(&V)"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(96, 40)
        Me.txtUser.MaxLength = 24
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(96, 21)
        Me.txtUser.TabIndex = 16
        Me.txtUser.Text = ""
        '
        'Label7
        '
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(24, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 24)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "帐户名(&U)："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "请输入ADSL账号和密码："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(200, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "密码(&P)："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPass
        '
        Me.txtPass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPass.Location = New System.Drawing.Point(264, 40)
        Me.txtPass.MaxLength = 16
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(96, 21)
        Me.txtPass.TabIndex = 18
        Me.txtPass.Text = ""
        '
        'rbMonthly
        '
        Me.rbMonthly.Location = New System.Drawing.Point(32, 24)
        Me.rbMonthly.Name = "rbMonthly"
        Me.rbMonthly.TabIndex = 19
        Me.rbMonthly.Text = "包月用户(&M)"
        '
        'gpbUserType
        '
        Me.gpbUserType.Controls.Add(Me.txtIdletime)
        Me.gpbUserType.Controls.Add(Me.lblIdletime)
        Me.gpbUserType.Controls.Add(Me.rbMonthly)
        Me.gpbUserType.Controls.Add(Me.rbHourly)
        Me.gpbUserType.Controls.Add(Me.lblSec)
        Me.gpbUserType.Location = New System.Drawing.Point(8, 8)
        Me.gpbUserType.Name = "gpbUserType"
        Me.gpbUserType.Size = New System.Drawing.Size(392, 96)
        Me.gpbUserType.TabIndex = 1
        Me.gpbUserType.TabStop = False
        Me.gpbUserType.Text = "用户类型"
        '
        'txtIdletime
        '
        Me.txtIdletime.Enabled = False
        Me.txtIdletime.Location = New System.Drawing.Point(240, 56)
        Me.txtIdletime.Name = "txtIdletime"
        Me.txtIdletime.Size = New System.Drawing.Size(56, 21)
        Me.txtIdletime.TabIndex = 22
        Me.txtIdletime.Text = "1800"
        Me.txtIdletime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIdletime
        '
        Me.lblIdletime.Location = New System.Drawing.Point(128, 56)
        Me.lblIdletime.Name = "lblIdletime"
        Me.lblIdletime.Size = New System.Drawing.Size(112, 24)
        Me.lblIdletime.TabIndex = 21
        Me.lblIdletime.Text = "自动断线时限(&I)："
        Me.lblIdletime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbHourly
        '
        Me.rbHourly.Location = New System.Drawing.Point(32, 56)
        Me.rbHourly.Name = "rbHourly"
        Me.rbHourly.TabIndex = 20
        Me.rbHourly.Text = "包时用户(&H)"
        '
        'lblSec
        '
        Me.lblSec.Location = New System.Drawing.Point(296, 56)
        Me.lblSec.Name = "lblSec"
        Me.lblSec.Size = New System.Drawing.Size(24, 24)
        Me.lblSec.TabIndex = 2
        Me.lblSec.Text = "秒"
        Me.lblSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbADSAcc
        '
        Me.gpbADSAcc.Controls.Add(Me.txtUser)
        Me.gpbADSAcc.Controls.Add(Me.Label7)
        Me.gpbADSAcc.Controls.Add(Me.Label6)
        Me.gpbADSAcc.Controls.Add(Me.Label8)
        Me.gpbADSAcc.Controls.Add(Me.txtPass)
        Me.gpbADSAcc.Controls.Add(Me.Label14)
        Me.gpbADSAcc.Location = New System.Drawing.Point(8, 8)
        Me.gpbADSAcc.Name = "gpbADSAcc"
        Me.gpbADSAcc.Size = New System.Drawing.Size(392, 96)
        Me.gpbADSAcc.TabIndex = 12
        Me.gpbADSAcc.TabStop = False
        Me.gpbADSAcc.Text = "ADSL账号"
        '
        'Label14
        '
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(24, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(296, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "（注：本页可以参阅申请ADSL账号时的申请表格。）"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbVPIVCI
        '
        Me.gpbVPIVCI.Controls.Add(Me.txtVCI)
        Me.gpbVPIVCI.Controls.Add(Me.Label4)
        Me.gpbVPIVCI.Controls.Add(Me.Label5)
        Me.gpbVPIVCI.Controls.Add(Me.btnVPIVCI)
        Me.gpbVPIVCI.Controls.Add(Me.txtVPI)
        Me.gpbVPIVCI.Controls.Add(Me.Label3)
        Me.gpbVPIVCI.Controls.Add(Me.Label11)
        Me.gpbVPIVCI.Location = New System.Drawing.Point(8, 8)
        Me.gpbVPIVCI.Name = "gpbVPIVCI"
        Me.gpbVPIVCI.Size = New System.Drawing.Size(392, 96)
        Me.gpbVPIVCI.TabIndex = 28
        Me.gpbVPIVCI.TabStop = False
        Me.gpbVPIVCI.Text = "ATM参数"
        '
        'Label11
        '
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(32, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(296, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "（注：如参数未在列表中列出，请咨询当地电信。）"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbModemAcc
        '
        Me.gpbModemAcc.BackColor = System.Drawing.Color.White
        Me.gpbModemAcc.Controls.Add(Me.txtIP4)
        Me.gpbModemAcc.Controls.Add(Me.txtIP3)
        Me.gpbModemAcc.Controls.Add(Me.txtIP2)
        Me.gpbModemAcc.Controls.Add(Me.txtIP1)
        Me.gpbModemAcc.Controls.Add(Me.Label13)
        Me.gpbModemAcc.Controls.Add(Me.lblLoginUser)
        Me.gpbModemAcc.Controls.Add(Me.txtLoginPass)
        Me.gpbModemAcc.Controls.Add(Me.Label12)
        Me.gpbModemAcc.Controls.Add(Me.Label10)
        Me.gpbModemAcc.Controls.Add(Me.txtLoginUser)
        Me.gpbModemAcc.Location = New System.Drawing.Point(8, 8)
        Me.gpbModemAcc.Name = "gpbModemAcc"
        Me.gpbModemAcc.Size = New System.Drawing.Size(392, 96)
        Me.gpbModemAcc.TabIndex = 27
        Me.gpbModemAcc.TabStop = False
        Me.gpbModemAcc.Text = "Modem登陆参数"
        '
        'txtIP4
        '
        Me.txtIP4.Location = New System.Drawing.Point(168, 56)
        Me.txtIP4.MaxLength = 3
        Me.txtIP4.Name = "txtIP4"
        Me.txtIP4.Size = New System.Drawing.Size(24, 21)
        Me.txtIP4.TabIndex = 9
        Me.txtIP4.Text = "1"
        '
        'txtIP3
        '
        Me.txtIP3.Location = New System.Drawing.Point(144, 56)
        Me.txtIP3.MaxLength = 3
        Me.txtIP3.Name = "txtIP3"
        Me.txtIP3.Size = New System.Drawing.Size(32, 21)
        Me.txtIP3.TabIndex = 8
        Me.txtIP3.Text = "1"
        '
        'txtIP2
        '
        Me.txtIP2.Location = New System.Drawing.Point(120, 56)
        Me.txtIP2.MaxLength = 3
        Me.txtIP2.Name = "txtIP2"
        Me.txtIP2.Size = New System.Drawing.Size(32, 21)
        Me.txtIP2.TabIndex = 7
        Me.txtIP2.Text = "168"
        '
        'txtIP1
        '
        Me.txtIP1.Location = New System.Drawing.Point(96, 56)
        Me.txtIP1.MaxLength = 3
        Me.txtIP1.Name = "txtIP1"
        Me.txtIP1.Size = New System.Drawing.Size(32, 21)
        Me.txtIP1.TabIndex = 6
        Me.txtIP1.Text = "192"
        '
        'Label13
        '
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(24, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 24)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Modem &IP:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(208, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 24)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "（本页参数请参阅Modem手册）"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNext.Location = New System.Drawing.Point(296, 168)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(104, 32)
        Me.btnNext.TabIndex = 24
        Me.btnNext.Text = "下一步(&N)"
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBack.Location = New System.Drawing.Point(176, 168)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(104, 32)
        Me.btnBack.TabIndex = 23
        Me.btnBack.Text = "上一步(&B)"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(40, -4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gpbModemAcc)
        Me.Panel1.Location = New System.Drawing.Point(8, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 112)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.gpbVPIVCI)
        Me.Panel2.Location = New System.Drawing.Point(8, 216)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(408, 112)
        Me.Panel2.TabIndex = 5
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.gpbADSAcc)
        Me.Panel3.Location = New System.Drawing.Point(8, 336)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(408, 112)
        Me.Panel3.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.gpbUserType)
        Me.Panel4.Location = New System.Drawing.Point(8, 456)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(408, 112)
        Me.Panel4.TabIndex = 5
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("幼圆", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(140, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(147, 26)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "PPPoE智能配置向导"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pic1
        '
        Me.pic1.BackgroundImage = CType(resources.GetObject("pic1.BackgroundImage"), System.Drawing.Image)
        Me.pic1.Location = New System.Drawing.Point(16, 168)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(120, 32)
        Me.pic1.TabIndex = 7
        Me.pic1.TabStop = False
        '
        'pic2
        '
        Me.pic2.BackgroundImage = CType(resources.GetObject("pic2.BackgroundImage"), System.Drawing.Image)
        Me.pic2.Location = New System.Drawing.Point(16, 168)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(120, 32)
        Me.pic2.TabIndex = 7
        Me.pic2.TabStop = False
        '
        'pic3
        '
        Me.pic3.BackgroundImage = CType(resources.GetObject("pic3.BackgroundImage"), System.Drawing.Image)
        Me.pic3.Location = New System.Drawing.Point(16, 168)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(120, 32)
        Me.pic3.TabIndex = 7
        Me.pic3.TabStop = False
        '
        'pic4
        '
        Me.pic4.BackgroundImage = CType(resources.GetObject("pic4.BackgroundImage"), System.Drawing.Image)
        Me.pic4.Location = New System.Drawing.Point(16, 168)
        Me.pic4.Name = "pic4"
        Me.pic4.Size = New System.Drawing.Size(120, 32)
        Me.pic4.TabIndex = 7
        Me.pic4.TabStop = False
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.SystemColors.Control
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFinish.Location = New System.Drawing.Point(296, 168)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(104, 32)
        Me.btnFinish.TabIndex = 25
        Me.btnFinish.Text = "完成(&F)"
        '
        'txtLoginUser
        '
        Me.txtLoginUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtLoginUser.Location = New System.Drawing.Point(96, 24)
        Me.txtLoginUser.MaxLength = 16
        Me.txtLoginUser.Name = "txtLoginUser"
        Me.txtLoginUser.Size = New System.Drawing.Size(96, 21)
        Me.txtLoginUser.TabIndex = 2
        Me.txtLoginUser.Text = ""
        '
        'frmAutoSet
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(418, 207)
        Me.Controls.Add(Me.pic4)
        Me.Controls.Add(Me.pic3)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btnFinish)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmAutoSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PPPoE智能设置向导"
        Me.gpbUserType.ResumeLayout(False)
        Me.gpbADSAcc.ResumeLayout(False)
        Me.gpbVPIVCI.ResumeLayout(False)
        Me.gpbModemAcc.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtLoginPass As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVPI As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVCI As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents rbMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtIP1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents gpbUserType As System.Windows.Forms.GroupBox
    Friend WithEvents gpbADSAcc As System.Windows.Forms.GroupBox
    Friend WithEvents gpbVPIVCI As System.Windows.Forms.GroupBox
    Friend WithEvents gpbModemAcc As System.Windows.Forms.GroupBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtIdletime As System.Windows.Forms.TextBox
    Friend WithEvents rbHourly As System.Windows.Forms.RadioButton
    Friend WithEvents txtIP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnVPIVCI As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents lblIdletime As System.Windows.Forms.Label
    Friend WithEvents lblSec As System.Windows.Forms.Label
    Friend WithEvents lblLoginUser As System.Windows.Forms.Label
    Friend WithEvents txtLoginUser As System.Windows.Forms.TextBox
End Class
