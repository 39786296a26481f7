''' <summary>
''' Tests the set-up wizard opened from the main window: the page order with Back and Next, the
''' checks each page makes before moving on, the key filters on its text boxes, and the VPI/VCI help
''' lookup. The shared helpers also open and fill the wizard for TelnetTests. Every box the wizard
''' shows is answered through Ui with the current Answer, so a test sets Answer before an action
''' that asks a yes/no question and restores OK afterwards, as CloseWizard does.
''' </summary>
Public Class WizardTests
    ''' <summary>Opens the wizard from the main window, as its button does.</summary>
    Friend Shared Function OpenWizard(ByVal main As frmTC_Manager) As frmAutoSet
        ' Opening the wizard first shows a tip box, then disables the main window until the wizard
        ' is closed.
        main.Show()
        Act(Sub() main.btnAutoSet.PerformClick())
        Assert.Equal("PPPoE智能设置向导", ExpectBox("贴心提醒"))
        Assert.False(main.Enabled)
        ' Single fails unless main owns exactly one wizard.
        Return main.OwnedForms.OfType(Of frmAutoSet)().Single()
    End Function

    Friend Shared Sub FillModemPage(ByVal w As frmAutoSet)
        ' The login boxes are typed key by key so their filters run; the address boxes are set
        ' through Text, which skips any key filter. "secret" is also the password the TelnetTests
        ' process expects.
        Type(w.txtLoginUser, "admin")
        Type(w.txtLoginPass, "secret")
        w.txtIP1.Text = "127" : w.txtIP2.Text = "0" : w.txtIP3.Text = "0" : w.txtIP4.Text = "1"
    End Sub

    Friend Shared Sub CloseWizard(ByVal w As frmAutoSet)
        ' Yes confirms the close. OK is restored so later boxes in the same test are answered as
        ' before.
        Answer = DialogResult.Yes
        Act(Sub() w.Close())
        Answer = DialogResult.OK
    End Sub

    <Fact>
    Public Sub WalksThePagesAndAsksBeforeClosing()
        Using main As New frmTC_Manager
            Dim w As frmAutoSet = OpenWizard(main)
            Assert.True(w.Panel1.Visible)
            FillModemPage(w)
            Act(Sub() w.btnNext.PerformClick())
            Assert.True(w.Panel2.Visible)
            Act(Sub() w.btnBack.PerformClick())
            Assert.True(w.Panel1.Visible)
            Act(Sub() w.btnNext.PerformClick())
            Type(w.txtVPI, "8")
            Type(w.txtVCI, "35")
            Act(Sub() w.btnNext.PerformClick())
            Assert.True(w.Panel3.Visible)
            Type(w.txtUser, "user@adsl")
            Type(w.txtPass, "pw")
            Act(Sub() w.btnNext.PerformClick())
            Assert.True(w.Panel4.Visible)
            Assert.True(w.btnFinish.Visible And Not w.btnNext.Visible)
            Act(Sub() w.btnBack.PerformClick())
            Assert.True(w.Panel3.Visible)
            Assert.True(w.btnNext.Visible And Not w.btnFinish.Visible)
            Act(Sub() w.btnBack.PerformClick())
            Assert.True(w.Panel2.Visible)

            ' No refuses the close question, so the wizard must stay open; CloseWizard then
            ' answers Yes.
            Answer = DialogResult.No
            Act(Sub() w.Close())
            Assert.Equal("确认退出", ExpectBox("设置没完成，是否退出设置？"))
            Assert.True(w.Visible)
            CloseWizard(w)
            ' The confirmed close asks the same question again, and that box is taken off the
            ' recorded list here.
            ExpectBox("设置没完成，是否退出设置？")
            Assert.False(w.Visible)
            Assert.True(main.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RefusesIncompletePages()
        Using main As New frmTC_Manager
            Dim w As frmAutoSet = OpenWizard(main)
            Act(Sub() w.btnNext.PerformClick())
            ExpectBox("请填入Modem对应资料再按下一步。")
            FillModemPage(w)
            ' A first octet of 0 and non-numeric text are both refused as invalid addresses,
            ' leaving page 1 shown.
            w.txtIP1.Text = "0"
            Act(Sub() w.btnNext.PerformClick())
            ExpectBox("无效IP地址。")
            w.txtIP1.Text = "abc"
            Act(Sub() w.btnNext.PerformClick())
            ExpectBox("无效IP地址。")
            Assert.True(w.Panel1.Visible)
            w.txtIP1.Text = "127"
            Act(Sub() w.btnNext.PerformClick())
            ' Only VCI is typed, so the page refuses to move on until VPI is typed too.
            Type(w.txtVCI, "35")
            Act(Sub() w.btnNext.PerformClick())
            ExpectBox("VPI/VCI参数不正确")
            Type(w.txtVPI, "8")
            Act(Sub() w.btnNext.PerformClick())
            ' The first Next leaves page 2; the second, with empty account boxes, is refused on
            ' page 3.
            Act(Sub() w.btnNext.PerformClick())
            ExpectBox("请输入ADSL账户名和账户密码。")
            Assert.True(w.Panel3.Visible)
            Type(w.txtUser, "user")
            Type(w.txtPass, "pw")
            Act(Sub() w.btnNext.PerformClick())
            ' Finish with no user type chosen is refused, and so is hourly with an empty idle
            ' time.
            Act(Sub() w.btnFinish.PerformClick())
            ExpectBox("请先选择上网类型。")
            w.rbHourly.Checked = True
            w.txtIdletime.Text = ""
            Act(Sub() w.btnFinish.PerformClick())
            ExpectBox("只能输入大于0，小于65535的整数。")
            Assert.True(w.Visible)
            CloseWizard(w)
        End Using
    End Sub

    <Fact>
    Public Sub KeyFiltersRefuseBadKeys()
        Using main As New frmTC_Manager
            Dim w As frmAutoSet = OpenWizard(main)
            ' The filter drops "#" and shows a box, keeping "admin". At 16 characters it takes no
            ' more keys, so only 11 of "abcdefghijkl" are added.
            Type(w.txtLoginUser, "ad#min")
            ExpectBox("只能输入字母或数字。")
            Type(w.txtLoginUser, "abcdefghijkl")
            ExpectBox("用户名必须为少于16位的字母或数字。")
            Assert.Equal("adminabcdefghijk", w.txtLoginUser.Text)
            ' The space is refused, leaving "ab".
            Type(w.txtLoginPass, "a b")
            ExpectBox("只能输入字母、符号或数字。")
            Assert.Equal("ab", w.txtLoginPass.Text)
            ' "x" is refused, and "4" and "5" are not kept, so the box ends with "123".
            Type(w.txtVPI, "1x2345")
            ExpectBox("只接受数字输入。")
            Assert.Equal("123", w.txtVPI.Text)

            w.rbHourly.Checked = True
            w.txtIdletime.SelectAll()
            ' The fifth key would make 70000, which is out of range, so it is refused and 7000 is
            ' kept; Backspace still passes the filter and deletes one digit.
            Type(w.txtIdletime, "70000")
            ExpectBox("只能输入大于0，小于65535的整数。")
            Assert.Equal("7000", w.txtIdletime.Text)
            Type(w.txtIdletime, ControlChars.Back)
            Assert.Equal("700", w.txtIdletime.Text)
            CloseWizard(w)
        End Using
    End Sub

    <Fact>
    Public Sub VpiVciLookupOpensThePageFromTheCurrentFolder()
        ' The help page is looked up relative to the current directory, so the test changes it and
        ' restores it in Finally, because later tests run in the same process.
        Dim here As String = Environment.CurrentDirectory
        Using main As New frmTC_Manager
            Dim w As frmAutoSet = OpenWizard(main)
            FillModemPage(w)
            Act(Sub() w.btnNext.PerformClick())
            Try
                Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                ' From the base folder the file is found and opened by its bare name; from the
                ' temp folder it is missing and a box reports this.
                Act(Sub() w.btnVPIVCI.PerformClick())
                ExpectStubCall("explorer VCI-VPI.htm")
                Environment.CurrentDirectory = IO.Path.GetTempPath()
                Act(Sub() w.btnVPIVCI.PerformClick())
                ExpectBox("找不到VCI-VPI.htm文件。")
            Finally
                Environment.CurrentDirectory = here
            End Try
            CloseWizard(w)
        End Using
    End Sub
End Class
