Public Class TelnetTests
    ''' <summary>The modem stand-in from stubs/, listening on 127.0.0.1:23 for one test.</summary>
    Private Class StandInModem
        Implements IDisposable
        ''' <summary>
        ''' The child mono process. Dispose kills it, because Modem.exe's Main loops forever
        ''' accepting connections.
        ''' </summary>
        Private ReadOnly modem As Process
        ''' <summary>The lines it printed: "Listening on ...", then each line it received.</summary>
        Public ReadOnly Printed As New List(Of String)

        ''' <summary>
        ''' Starts mono on Modem.exe beside the test assembly, quoting the path in case it holds
        ''' spaces, and collects its standard output on a second thread. It returns only after the
        ''' first line has been printed, which happens once the listener has started, so a
        ''' connection made right afterwards is not refused.
        ''' </summary>
        Public Sub New(ByVal password As String)
            modem = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modem.exe") & """ 127.0.0.1 " & password) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim reading As New Threading.Thread(
                Sub()
                    Dim line As String = modem.StandardOutput.ReadLine()
                    Do Until line Is Nothing
                        ' The reader thread adds lines while a test reads them, so every access to
                        ' Printed locks on the list itself.
                        SyncLock Printed
                            Printed.Add(line)
                        End SyncLock
                        line = modem.StandardOutput.ReadLine()
                    Loop
                End Sub)
            ' A background thread, so a reader blocked in ReadLine cannot keep the test runner
            ' alive.
            reading.IsBackground = True
            reading.Start()
            WaitFor(Function() Printed.Count > 0)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' WaitForExit makes sure the process is gone before the next test starts another one
            ' on the same port.
            modem.Kill()
            modem.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' Fills the wizard with 127.0.0.1 and modem password "secret", VPI/VCI 8/35 and account
    ''' user@adsl, as a monthly user or, given idle seconds, an hourly one; then presses Finish.
    ''' </summary>
    Private Shared Function FinishWizard(ByVal main As frmTC_Manager, Optional ByVal idleSeconds As String = Nothing) As frmTelnet
        ' Pages are filled in order: the modem login and address, then VPI/VCI, then the account.
        ' Each Next moves on only if that page's values pass the wizard's checks, as
        ' RefusesIncompletePages shows.
        Dim w As frmAutoSet = WizardTests.OpenWizard(main)
        WizardTests.FillModemPage(w)
        Act(Sub() w.btnNext.PerformClick())
        Type(w.txtVPI, "8")
        Type(w.txtVCI, "35")
        Act(Sub() w.btnNext.PerformClick())
        Type(w.txtUser, "user@adsl")
        Type(w.txtPass, "pw")
        Act(Sub() w.btnNext.PerformClick())
        If idleSeconds Is Nothing Then
            Act(Sub() w.rbMonthly.PerformClick())
        Else
            Act(Sub() w.rbHourly.PerformClick())
            ' SelectAll comes first so the typed digits replace the box's current text instead of
            ' being added to it.
            w.txtIdletime.SelectAll()
            Type(w.txtIdletime, idleSeconds)
        End If
        Act(Sub() w.btnFinish.PerformClick())
        ' Single fails the test unless exactly one console form is open, so every earlier one must
        ' have been closed with PressFinish.
        Dim t As frmTelnet = Application.OpenForms.OfType(Of frmTelnet)().Single()
        ' So that a failed test does not leave the set-up thread keeping the runner alive.
        CType(GetType(frmTelnet).GetField("Thread1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(t), Threading.Thread).IsBackground = True
        Return t
    End Function

    ''' <summary>The list the console form sends: commands, each expected reply in parentheses.</summary>
    Private Shared Function Profile(ByVal t As frmTelnet) As List(Of String)
        ' ToList makes a new list, so later changes to mySetting do not show in the returned
        ' profile; Cast throws if an entry is not a String.
        Return CType(GetType(frmTelnet).GetField("mySetting", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(t), ArrayList).Cast(Of String)().ToList()
    End Function

    ''' <summary>Presses Finish once the set-up has ended and enabled it and the form.</summary>
    Private Shared Sub PressFinish(ByVal t As frmTelnet)
        ' PerformClick does nothing while the button or its form is disabled, so the wait covers
        ' both.
        WaitFor(Function() t.btnFinish.Enabled AndAlso t.Enabled)
        Act(Sub() t.btnFinish.PerformClick())
    End Sub

    <Fact>
    Public Sub SetsUpTheModem()
        ' The process must be listening before the wizard finishes. Its password matches the one
        ' FillModemPage types.
        Using modem As New StandInModem("secret"), main As New frmTC_Manager
            Dim t As frmTelnet = FinishWizard(main)
            ' Allows up to 120 seconds, because the form sends the whole profile and waits for
            ' each expected reply before this box appears.
            Assert.Equal("提醒", ExpectBox("恭喜！成功修改Modem设置！", 120))
            Assert.DoesNotContain("项目设置失败！", t.txtPrompt.Text)

            ' Lines starting with "(" are replies the form waits for, not commands, so they are
            ' dropped here.
            Dim commands As List(Of String) = Profile(t).Where(Function(c) Not c.StartsWith("(")).ToList()
            Dim received As List(Of String)
            SyncLock modem.Printed
                ' Skip(1) drops the Listening line. Modem.exe prints only lines received after
                ' login, so the password is not among them. What remains must match the commands
                ' one for one, in order.
                received = modem.Printed.Skip(1).Where(Function(c) c <> "").ToList()
            End SyncLock
            Assert.Equal(commands, received)
            Assert.Contains("set wan vpi 8", received)
            Assert.Contains("set wan vci 35", received)
            Assert.Contains("wan node ppp username user@adsl", received)
            Assert.Contains("wan node nailedup on", received)
            Assert.Contains("lan ipaddr 127.0.0.1 255.255.255.0", received)
            Assert.Contains("lan dhcp server gateway 127.0.0.1", received)
            ' "set reboot" ends the Modem.exe session, so it must be the last line; the program
            ' then clears the ARP cache.
            Assert.Equal("set reboot", received.Last())
            ExpectStubCall("arp -d")

            ' Read before pressing Finish, because Finish disposes the wizard, as the last assert
            ' checks.
            Dim wizard As Form = t.Owner
            PressFinish(t)
            Assert.True(main.Enabled)
            Assert.True(wizard.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ReportsRefusedLoginAndSilentModem()
        Using main As New frmTC_Manager
            ' The process wants "other", so the typed "secret" is refused and Modem.exe keeps
            ' prompting for a password until the program gives up and reports the failed login.
            Using modem As New StandInModem("other")
                Dim t As frmTelnet = FinishWizard(main)
                ExpectBox("登陆失败")
                WaitFor(Function() t.btnFinish.Enabled)
                Assert.Equal("退出(&X)", t.btnFinish.Text)
                PressFinish(t)
            End Using

            ' The inner Using has killed the process, so nothing listens on port 23 and this
            ' set-up gets no answer at all.
            Dim silent As frmTelnet = FinishWizard(main)
            ExpectBox("Modem没有响应，请检查设置！")
            WaitFor(Function() silent.btnFinish.Enabled)
            Assert.Equal("退出(&X)", silent.btnFinish.Text)
            PressFinish(silent)
            Assert.True(main.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ProfileFollowsUserTypeAndTypedAddress()
        Using main As New frmTC_Manager
            ' Nothing listens on port 23 here: each set-up ends with the no-answer box.
            Dim hourly As frmTelnet = FinishWizard(main, "600")
            ExpectBox("Modem没有响应")
            Dim hourlyProfile As List(Of String) = Profile(hourly)
            PressFinish(hourly)
            ' Hourly users get the typed idle time with nailed-up off; monthly users below get
            ' idle time 0 with nailed-up on.
            Assert.Contains("wan node ppp idletime 600", hourlyProfile)
            Assert.Contains("wan node nailedup off", hourlyProfile)
            Assert.Contains("lan dhcp server pool 127.0.0.10 16", hourlyProfile)

            Dim monthly As frmTelnet = FinishWizard(main)
            ExpectBox("Modem没有响应")
            Dim monthlyProfile As List(Of String) = Profile(monthly)
            PressFinish(monthly)
            Assert.Contains("wan node ppp idletime 0", monthlyProfile)
            Assert.Contains("wan node nailedup on", monthlyProfile)

            ' Maps each reply the profile waits for to the command that must come just before it.
            ' These are the same confirmations Modem.exe prints, which is why SetsUpTheModem can
            ' succeed.
            Dim replyTo As New Dictionary(Of String, String) From {
                {"(Channel 0 is enabled)", "set wan enable"}, {"(save to remotenode 0)", "set wan save"},
                {"(WAN node 1 is enabled)", "wan node enable"}, {"(wan node: save ok)", "wan node save"},
                {"(sys snmp: save ok)", "sys snmp save"}, {"(enif0 is selected)", "lan index 1"},
                {"(lan: save ok)", "lan save"}}
            ' The profile must hold as many reply lines as the table. Each one must be a key of
            ' the table, or the lookup throws, and must follow its command; a reply at index 0
            ' throws too.
            Dim replies As List(Of Integer) = Enumerable.Range(0, monthlyProfile.Count).Where(Function(i) monthlyProfile(i).StartsWith("(")).ToList()
            Assert.Equal(replyTo.Count, replies.Count)
            For Each i As Integer In replies
                Assert.Equal(replyTo(monthlyProfile(i)), monthlyProfile(i - 1))
            Next
        End Using
    End Sub
End Class
