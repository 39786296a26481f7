''' <summary>
''' Runs a four-step wizard that collects a modem login and LAN IP address, ATM VPI/VCI values, an
''' ADSL account and a billing type, then builds a PROFILE from them and opens frmTelnet with it.
''' The four panels are stacked at one location, and the current step is simply whichever panel is
''' Enabled. Each panel's EnabledChanged handler shows that panel and its step picture, then
''' disables and hides the other three. btnNext checks the current step before enabling the next
''' panel, and btnBack enables the previous one. KeyPress handlers filter characters and lengths as
''' the user types, and checkDetail must pass before setProfile runs because it is what fills
''' modemIP.
''' </summary>
Public Class frmAutoSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' modemIP is filled only by checkDetail, so setProfile depends on that check having passed.
    ''' </summary>
    Dim myProfile As PROFILE
    Dim modemIP As String

#Region " Windows 窗体设计器生成的代码 "
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Asks for confirmation on every close, whatever step the wizard is on; answering No sets
    ''' e.Cancel, so the form stays open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Sure As Integer
        Sure = MsgBox("设置没完成，是否退出设置？", MsgBoxStyle.YesNo, "确认退出")
        If Sure = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Re-enables the owner that btnFinish-style callers disable; this assumes the form was shown
    ''' with Owner set, since Me.Owner is used without a check.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Me.Owner.Enabled = True
    End Sub

    ''' <summary>
    ''' Puts the wizard in step 1 directly instead of through Panel1_EnabledChanged: Panel1 keeps
    ''' its designer state, and panels 2–4 are disabled and hidden. Disabling them raises their
    ''' EnabledChanged handlers, but those act only when a panel becomes enabled, so nothing
    ''' cascades.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        lblTitle.BackgroundImage = PictureBox1.BackgroundImage
        Panel1.BringToFront()
        txtLoginUser.Focus()
        btnBack.Enabled = False
        btnFinish.Enabled = False
        btnFinish.Hide()
        pic2.Hide()
        pic3.Hide()
        pic4.Hide()
        Panel2.Enabled = False
        Panel2.Hide()
        Panel3.Enabled = False
        Panel3.Hide()
        Panel4.Enabled = False
        Panel4.Hide()
        ' Moving panels 2–4 onto Panel1's location makes every step occupy the same area, so
        ' showing and bringing one panel to front replaces the previous step visually.
        Panel2.Location = Panel1.Location
        Panel3.Location = Panel1.Location
        Panel4.Location = Panel1.Location
    End Sub

    'Check Username.
    Private Sub validChar(ByRef e As KeyPressEventArgs)
        ' Accepts ASCII letters, digits, '@', '.' and Backspace; any other key is swallowed
        ' through e.Handled, which reaches the caller's KeyPressEventArgs.
        If Not (e.KeyChar >= "0" And e.KeyChar <= "9" Or _
                e.KeyChar >= "a" And e.KeyChar <= "z" Or _
                e.KeyChar >= "A" And e.KeyChar <= "Z" Or _
                e.KeyChar = "@" Or e.KeyChar = "." Or _
                e.KeyChar = ControlChars.Back) Then
            MsgBox("只能输入字母或数字。（包含'@'和'.'）", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
    End Sub

    Private Sub txtLoginUser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoginUser.KeyPress
        validChar(e)
        ' Blocks typing once the text already has 16 characters, so at most 16 can be entered by
        ' keyboard; Backspace is exempt so the user can still shorten it.
        If txtLoginUser.Text.Length >= 16 And Not e.KeyChar = ControlChars.Back Then
            MsgBox("用户名必须为少于16位的字母或数字。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
    End Sub
    Private Sub txtLoginPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoginPass.KeyPress
        ' The '!'..'~' range covers every printable ASCII character except space, so space and
        ' non-ASCII keys are rejected.
        If Not (e.KeyChar >= "0" And e.KeyChar <= "9" Or _
                e.KeyChar >= "!" And e.KeyChar <= "~" Or _
                e.KeyChar >= "A" And e.KeyChar <= "Z" Or _
                e.KeyChar = ControlChars.Back) Then
            MsgBox("只能输入字母、符号或数字。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
        If txtLoginPass.Text.Length >= 16 And Not e.KeyChar = ControlChars.Back Then
            MsgBox("密码必须为少于16位的字母、符号或数字。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
    End Sub

    Private Sub txtVPI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVPI.KeyPress
        ' Digits only, up to 3 characters; at the length limit the key is dropped silently,
        ' without a message.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or _
            e.KeyChar = ControlChars.Back Then
            If txtVPI.Text.Length >= 3 And Not e.KeyChar = ControlChars.Back Then
                e.Handled = True
            End If
        Else
            MsgBox("只接受数字输入。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True

        End If
    End Sub

    Private Sub txtVCI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVCI.KeyPress
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or _
            e.KeyChar = ControlChars.Back Then
            If txtVCI.Text.Length >= 3 And Not e.KeyChar = ControlChars.Back Then
                e.Handled = True
            End If
        Else
            MsgBox("只接受数字输入。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True

        End If
    End Sub

    Private Sub txtUser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUser.KeyPress
        validChar(e)
        ' Same filter as the modem login name, but with a 24-character limit for the ADSL account.
        If txtUser.Text.Length >= 24 And Not e.KeyChar = ControlChars.Back Then
            MsgBox("用户名必须为少于24位的字母或数字。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
    End Sub

    Private Sub txtPass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPass.KeyPress
        If Not (e.KeyChar >= "0" And e.KeyChar <= "9" Or _
                e.KeyChar >= "!" And e.KeyChar <= "~" Or _
                e.KeyChar >= "A" And e.KeyChar <= "Z" Or _
                e.KeyChar = ControlChars.Back) Then
            MsgBox("只能输入字母、符号或数字。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
        If txtPass.Text.Length >= 16 And Not e.KeyChar = ControlChars.Back Then
            MsgBox("密码必须为少于16位的字母、符号或数字。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True
        End If
    End Sub

    Private Sub txtIdletime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdletime.KeyPress
        ' Only digits and Backspace reach the range check; any other key is rejected with a
        ' message.
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or _
            e.KeyChar = ControlChars.Back Then
            ' The check runs on the text as it would be with the pressed digit in place; Backspace
            ' always passes.
            If e.KeyChar <> ControlChars.Back AndAlso CInt(txtIdletime.Text.Remove(txtIdletime.SelectionStart, txtIdletime.SelectionLength).Insert(txtIdletime.SelectionStart, e.KeyChar)) > 65535 Then
                MsgBox("只能输入大于0，小于65535的整数。", MsgBoxStyle.OKOnly, "提示")
                e.Handled = True
            End If
        Else
            MsgBox("只接受数字输入。", MsgBoxStyle.OKOnly, "提示")
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Validates step 1 through nested checks, each failure showing a message and returning False.
    ''' Both login fields must be non-empty, all four octet boxes must be filled with digits only,
    ''' and the octets must fall in range: first and last 1–254, middle two 0–254. On success it
    ''' stores the dotted address in modemIP as a side effect.
    ''' </summary>
    Private Function checkDetail() As Boolean
        If txtLoginUser.Text <> "" And txtLoginPass.Text <> "" Then
            If txtIP1.Text <> "" And txtIP2.Text <> "" And txtIP3.Text <> "" And txtIP4.Text <> "" And _
                Not txtIP1.Text & txtIP2.Text & txtIP3.Text & txtIP4.Text Like "*[!0-9]*" Then
                If Convert.ToInt16(txtIP1.Text) >= 1 And Convert.ToInt32(txtIP1.Text) <= 254 Then
                    If Convert.ToInt32(txtIP2.Text) >= 0 And Convert.ToInt32(txtIP2.Text) <= 254 Then
                        If Convert.ToInt32(txtIP3.Text) >= 0 And Convert.ToInt32(txtIP3.Text) <= 254 Then
                            If Convert.ToInt32(txtIP4.Text) >= 1 And Convert.ToInt32(txtIP4.Text) <= 254 Then
                                modemIP = txtIP1.Text & "." & txtIP2.Text & "." & txtIP3.Text & "." & txtIP4.Text
                                If modemIP <> "" Then
                                    Return True
                                Else
                                    MsgBox("无效IP地址。 eg. 192.168.1.1", MsgBoxStyle.OKOnly, "错误")
                                    Return False
                                End If
                            Else
                                MsgBox("无效IP地址。 eg. 192.168.1.1", MsgBoxStyle.OKOnly, "错误")
                                Return False
                            End If
                        Else
                            MsgBox("无效IP地址。 eg. 192.168.1.1", MsgBoxStyle.OKOnly, "错误")
                            Return False
                        End If
                    Else
                        MsgBox("无效IP地址。 eg. 192.168.1.1", MsgBoxStyle.OKOnly, "错误")
                        Return False
                    End If
                Else
                    MsgBox("无效IP地址。 eg. 192.168.1.1", MsgBoxStyle.OKOnly, "错误")
                    Return False
                End If
            Else
                MsgBox("无效IP地址。 eg. 192.168.1.1", MsgBoxStyle.OKOnly, "错误")
                Return False
            End If
        Else
            MsgBox("请填入Modem对应资料再按下一步。", MsgBoxStyle.OKOnly, "提示")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only checks that both values are present; their digit-only form and 3-character limit come
    ''' from the KeyPress handlers.
    ''' </summary>
    Private Function checkATM() As Boolean
        If txtVPI.Text <> "" And txtVCI.Text <> "" Then
            Return True
        Else
            MsgBox("VPI/VCI参数不正确，请输入VPI/VCI参数。", MsgBoxStyle.OKOnly, "提示")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each accepted step only sets the next panel's Enabled to True; the matching EnabledChanged
    ''' handler then does the showing, hiding and disabling of the rest.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The first panel whose Enabled is True decides the step. The EnabledChanged handlers keep
        ' exactly one panel enabled, so only one case matches.
        Select Case True
            Case Panel1.Enabled  'Modem Login Account
                If checkDetail() Then
                    Panel2.Enabled = True
                    txtVPI.Focus()
                End If
            Case Panel2.Enabled  'ATM Parameter
                If checkATM() Then
                    Panel3.Enabled = True
                    txtUser.Focus()
                End If
            ' Step 3 checks only that both ADSL fields are non-empty. On success it moves to step
            ' 4 and swaps Next for Finish, because step 4 has no following step.
            Case Panel3.Enabled  'ADSL Account
                If txtUser.Text <> "" And txtPass.Text <> "" Then
                    Panel4.Enabled = True
                    btnNext.Enabled = False
                    btnNext.Hide()
                    btnFinish.Show()
                    btnFinish.Enabled = True
                Else
                    MsgBox("请输入ADSL账户名和账户密码。", MsgBoxStyle.OKOnly, "提示")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enabling the previous panel lets its EnabledChanged handler switch the view. In the Panel2
    ''' case, Panel1_EnabledChanged runs after btnBack.Enabled = True and sets it back to False, so
    ''' Back ends disabled on step 1.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Select Case True
            Case Panel1.Enabled
                btnBack.Enabled = False
            Case Panel2.Enabled
                btnBack.Enabled = True
                Panel1.Enabled = True
            Case Panel3.Enabled
                Panel2.Enabled = True
            ' Leaving step 4 has to undo the button swap made in btnNext_Click, restoring Next and
            ' hiding Finish.
            Case Panel4.Enabled
                Panel3.Enabled = True
                btnNext.Enabled = True
                btnNext.Show()
                btnFinish.Enabled = False
                btnFinish.Hide()
        End Select
    End Sub

    ''' <summary>
    ''' Acts only when the panel becomes enabled. Disabling the other panels raises their handlers,
    ''' which then do nothing, so exactly one panel stays enabled without recursion.
    ''' </summary>
    Private Sub Panel1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.EnabledChanged
        If Panel1.Enabled = True Then
            btnBack.Enabled = False
            Panel1.Show()
            Panel1.BringToFront()
            pic1.Show()
            pic2.Hide()
            pic3.Hide()
            pic4.Hide()
            Panel2.Enabled = False
            Panel2.Hide()
            Panel3.Enabled = False
            Panel3.Hide()
            Panel4.Enabled = False
            Panel4.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for step 2, which also re-enables and shows Back because step 1 disables it.
    ''' </summary>
    Private Sub Panel2_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.EnabledChanged
        If Panel2.Enabled = True Then
            Panel2.Show()
            Panel2.BringToFront()
            btnBack.Enabled = True
            btnBack.Show()
            pic2.Show()
            pic3.Hide()
            pic4.Hide()
            pic1.Hide()
            Panel1.Enabled = False
            Panel1.Hide()
            Panel3.Enabled = False
            Panel3.Hide()
            Panel4.Enabled = False
            Panel4.Hide()
        End If
    End Sub

    Private Sub Panel3_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.EnabledChanged
        If Panel3.Enabled = True Then
            Panel3.Show()
            Panel3.BringToFront()
            pic3.Show()
            pic1.Hide()
            pic2.Hide()
            pic4.Hide()
            Panel1.Enabled = False
            Panel1.Hide()
            Panel2.Enabled = False
            Panel2.Hide()
            Panel4.Enabled = False
            Panel4.Hide()
        End If
    End Sub

    Private Sub Panel4_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.EnabledChanged
        If Panel4.Enabled = True Then
            Panel4.Show()
            Panel4.BringToFront()
            pic4.Show()
            pic1.Hide()
            pic2.Hide()
            pic3.Hide()
            Panel1.Enabled = False
            Panel1.Hide()
            Panel2.Enabled = False
            Panel2.Hide()
            Panel3.Enabled = False
            Panel3.Hide()
        End If
    End Sub


    ''' <summary>
    ''' The idle-time box is editable only for hourly billing; btnFinish and setProfile read it only
    ''' in that case.
    ''' </summary>
    Private Sub rbHourly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHourly.CheckedChanged
        If rbHourly.Checked = True Then
            txtIdletime.Enabled = True
        Else
            txtIdletime.Enabled = False
        End If
    End Sub

    Private Sub btnVPIVCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVPIVCI.Click
        ' The relative path is resolved against the process's current directory, and explorer
        ' opens the file with its default handler.
        If IO.File.Exists("VCI-VPI.htm") Then
            Shell("explorer VCI-VPI.htm")
        Else
            MsgBox("找不到VCI-VPI.htm文件。", MsgBoxStyle.OKOnly, "错误")
        End If
    End Sub

    ''' <summary>
    ''' Requires a billing type, plus a non-empty idle time when hourly is chosen, before building
    ''' the profile.
    ''' </summary>
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        If rbMonthly.Checked = False And rbHourly.Checked = False Then
            MsgBox("请先选择上网类型。", MsgBoxStyle.OKOnly, "提示")
        ElseIf rbHourly.Checked = True And txtIdletime.Text = "" Then
            MsgBox("只能输入大于0，小于65535的整数。", MsgBoxStyle.OKOnly, "提示")
        Else
            setProfile()
            ' The new form receives the filled profile and is shown modeless with this form as
            ' Owner; this form stays disabled while it is open.
            Dim f As New frmTelnet(myProfile)
            f.Owner = Me
            Me.Enabled = False
            f.Show()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds myProfile from scratch on every Finish and queues the settings in a fixed order,
    ''' ending with reboot. It relies on earlier steps: checkDetail for modemIP, and the KeyPress
    ''' filters so that the CInt calls get digit-only text.
    ''' </summary>
    Private Sub setProfile()
        myProfile = New PROFILE

        myProfile.setLoginPass(txtLoginPass.Text)
        myProfile.setRouterMode()
        myProfile.clearVC()
        myProfile.setWAN(CInt(txtVPI.Text), CInt(txtVCI.Text))
        myProfile.setWANAccount(txtUser.Text, txtPass.Text)
        myProfile.setWANnode()
        myProfile.setWANnodeAccount(txtUser.Text, txtPass.Text)
        ' Hourly billing passes the typed idle time with False. Monthly passes 0 with True.
        If rbHourly.Checked = True Then
            myProfile.setWANConnection(CInt(txtIdletime.Text), False)
        Else
            myProfile.setWANConnection(0, True)
        End If
        myProfile.blockSNMP()
        myProfile.setDHCPserver(modemIP, "255.255.255.0")
        myProfile.reboot()
    End Sub

End Class
