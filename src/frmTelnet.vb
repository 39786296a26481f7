Option Strict Off
Option Explicit On
Public Class frmTelnet

    ''' <summary>
    ''' The command list is read from the profile here, so the profile must be filled before the
    ''' form is created.
    ''' </summary>
    Public Sub New(ByVal aProfile As PROFILE)
        MyBase.New()

        'Windows 窗体设计器所必需的
        InitializeComponent()

        myProfile = aProfile
        mySetting = myProfile.getProfile

    End Sub

    Dim myProfile As New PROFILE
    Dim mySetting As New ArrayList
    ''' <summary>
    ''' setModem runs on this thread so the sleeps and blocking reads do not stall the form's
    ''' message loop.
    ''' </summary>
    Dim Thread1 As New System.Threading.Thread(AddressOf setModem)
    
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Starts setModem once the form is shown: under Mono, Show handles waiting messages, and a box
    ''' that setModem asked for then opened inside it.
    ''' </summary>
    Private Sub frmTelnet_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Finish stays disabled until setModem ends, whether it succeeds or fails.
        btnFinish.Enabled = False

        Thread1.Start()

    End Sub

    Private Sub setModem()

        Dim routerIP As String
        Dim LoginPassword As String
        Dim command As String
        Dim reply As String
        Dim pause As String
        Dim logSocket As System.Net.Sockets.Socket
        Dim cnt As Integer
        Dim lastCnt As Integer

        routerIP = myProfile.getModemIP
        LoginPassword = myProfile.getPass

        'connect to the modem telnet port
        logSocket = New _
   System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, _
         System.Net.Sockets.SocketType.Stream, _
         System.Net.Sockets.ProtocolType.Tcp)
        Dim ipaddress As System.Net.IPAddress = System.Net.IPAddress.Parse(routerIP)
        Dim ipEndPoint As New System.Net.IPEndPoint(ipaddress, 23)
        Dim Buffer As Byte()
        Buffer = New [Byte](1024) {}
        Try
            onFormThread(Sub() Me.Enabled = False)
            setPrompt("正在连接到 " & routerIP & " ..." & vbCrLf)
            logSocket.Connect(ipEndPoint)
            ' if we did not get connection -> socket Connected is false...

            If Not logSocket.Connected Then
                onFormThread(Sub() MsgBox("Modem没有响应，请检查设置！", vbExclamation + vbOKOnly, "错误"))
                logSocket.Close()
                Exit Sub
            End If
            ' Connected!
            setPrompt(txtPrompt.Text & "已连接。" & vbCrLf)

            ' Receive returns whatever has arrived so far, so the fixed sleep gives the modem time
            ' to send its prompt.
            Sleep(300)
            logSocket.Receive(Buffer, Buffer.Length, System.Net.Sockets.SocketFlags.None)
            reply = System.Text.Encoding.ASCII.GetString(Buffer, 0, 1024)

            ' Login goes on only if the greeting holds the password prompt.
            If reply.IndexOf("Password:") >= 0 Then
                ' did it ask us for password?..

                ' ok, we got the login request, reply with password
                logSocket.Send(System.Text.Encoding.ASCII.GetBytes(LoginPassword & vbCrLf))

                ' clear the buffer
                Array.Clear(Buffer, 0, 1024)

                ' wait a second
                Sleep(300)

                ' get what the device returned
                logSocket.Receive(Buffer, Buffer.Length, System.Net.Sockets.SocketFlags.None)
                ' read the reply into a string
                reply = System.Text.Encoding.ASCII.GetString(Buffer, 0, 1024)

                If reply.IndexOf("Copyright") >= 0 Then
                    ' success!
                    setPrompt(txtPrompt.Text & "登陆成功！" & vbCrLf)

                ElseIf reply.IndexOf("Password:") >= 0 Then
                    setPrompt(txtPrompt.Text & "登陆失败！" & vbCrLf)
                    onFormThread(Sub() MsgBox("登陆失败，请检查modem登陆账号与密码！", vbExclamation + vbOKOnly, "错误"))
                    logSocket.Close()
                    onFormThread(Sub() btnFinish.Text = "退出(&X)")
                    onFormThread(Sub() btnFinish.Enabled = True)

                    Exit Sub

                Else
                    ' Only the first 32 bytes of the reply are shown.
                    onFormThread(Sub() MsgBox("未知错误！" & vbCr & "错误信息：" & vbCr & vbCr & _
                        System.Text.Encoding.ASCII.GetString(Buffer, 0, 32), vbExclamation + vbOKOnly, "错误"))

                    logSocket.Close()
                    onFormThread(Sub() btnFinish.Text = "退出(&X)")
                    onFormThread(Sub() btnFinish.Enabled = True)

                    Exit Sub

                End If


            Else
                onFormThread(Sub() MsgBox("Modem没有响应，请检查设置！", vbExclamation + vbOKOnly, "错误"))
                onFormThread(Sub() btnFinish.Text = "退出(&X)")
                onFormThread(Sub() btnFinish.Enabled = True)

                Exit Sub

            End If

            ' Stops one short of the last entry so cnt + 1 is always a valid index; the final
            ' entry is sent after the loop.
            For cnt = 0 To mySetting.Count - 2
                ' send them the commands..

                command = Convert.ToString(mySetting(cnt))
                ' An entry in parentheses is not a command but the reply text expected from the
                ' command before it, so it is taken as a marker and skipped by advancing cnt.
                If Convert.ToString(mySetting(cnt + 1)).IndexOf("(") >= 0 Then
                    ' Strips the surrounding parentheses, e.g. "(lan: save ok)" becomes "lan: save
                    ' ok".
                    pause = Convert.ToString(mySetting(cnt + 1)).Substring(1, Convert.ToString(mySetting(cnt + 1)).Length - 2)
                    cnt += 1
                End If
                logSocket.Send(System.Text.Encoding.ASCII.GetBytes(command & vbCrLf))
                Array.Clear(Buffer, 0, 1024)
                ' Commands that have an expected reply get 2500 ms before the read, all others 500
                ' ms.
                If pause <> vbNullString Then
                    Sleep(2500)
                Else
                    Sleep(500)
                End If
                onFormThread(AddressOf setting)
                ' wait a second

                Sleep(500)
                onFormThread(AddressOf setting)
                ' get what the device returned
                logSocket.Receive(Buffer, Buffer.Length, System.Net.Sockets.SocketFlags.None)
                ' read the reply into a string
                If pause <> vbNullString Then
                    reply = System.Text.Encoding.ASCII.GetString(Buffer, 0, 1024)

                    ' A mismatch is only reported; the remaining commands are still sent.
                    If reply.IndexOf(pause) < 0 Then
                        setPrompt(txtPrompt.Text & "项目设置失败！" & vbCrLf)
                    End If

                    ' Cleared so a following command without a marker gets the short wait and no
                    ' check.
                    pause = vbNullString
                End If

                command = vbNullString
                lastCnt = cnt
            Next

            ' lastCnt reaches Count - 2 only when the last entry was not taken as a marker, i.e.
            ' the list ends with a command such as the one from PROFILE.reboot.
            If lastCnt = mySetting.Count - 2 Then
                command = Convert.ToString(mySetting(lastCnt + 1))
                ' A bare line ending asks for a fresh prompt; the final command is sent only if
                ' the reply shows ">".
                logSocket.Send(System.Text.Encoding.ASCII.GetBytes(vbCrLf))

                ' clear the buffer
                Array.Clear(Buffer, 0, 1024)

                ' wait a second
                Sleep(1500)

                ' get what the device returned
                logSocket.Receive(Buffer, Buffer.Length, System.Net.Sockets.SocketFlags.None)
                ' read the reply into a string
                reply = System.Text.Encoding.ASCII.GetString(Buffer, 0, 1024)

                If reply.IndexOf(">") >= 0 Then
                    logSocket.Send(System.Text.Encoding.ASCII.GetBytes(command & vbCrLf))
                    setPrompt(txtPrompt.Text & "正在重启Modem，请稍等……" & vbCrLf)
                End If

            End If
            ' close the socket and we're done...
            logSocket.Close()
            setPrompt(txtPrompt.Text & "已关闭连接。" & vbCrLf)

            Shell("arp -d", AppWinStyle.Hide)
            onFormThread(Sub() MsgBox("恭喜！成功修改Modem设置！", vbOKOnly, "提醒"))
            onFormThread(Sub() btnFinish.Enabled = True)


        Catch ex As Exception
            onFormThread(Sub() MsgBox("Modem没有响应，请检查设置！", vbExclamation + vbOKOnly, "错误"))
            onFormThread(Sub() btnFinish.Text = "退出(&X)")
            onFormThread(Sub() btnFinish.Enabled = True)

        Finally
            ' Runs on every path, including the early Exit Sub returns.
            logSocket.Close()
            onFormThread(Sub() Me.Enabled = True)

        End Try
    End Sub

    ''' <summary>Sets the console text on the form's own thread.</summary>
    Private Sub setPrompt(ByVal text As String)
        onFormThread(Sub() txtPrompt.Text = text)
    End Sub

    ''' <summary>
    ''' Runs what setModem's thread does to the form, its boxes included, on the form's own thread.
    ''' Under Mono the form and its boxes are not safe to use from another thread: the text changed
    ''' while the form drew it, and a box made on that thread crashed Xlib.
    ''' </summary>
    Private Sub onFormThread(ByVal action As MethodInvoker)
        If InvokeRequired Then
            Invoke(action)
        Else
            action()
        End If
    End Sub

    ''' <summary>
    ''' Progress indicator: each call adds a dot to the title; once it reaches 24 characters it is
    ''' cut back to the first 8, the length of the designer title, so 16 dots show before it resets.
    ''' </summary>
    Private Sub setting()
        ' Update the Forms Text to play our mocking "typed" message...
        If Me.Text.Length < 24 Then
            Me.Text = Me.Text & "·"

        Else
            Me.Text = Me.Text.Substring(0, 8)

        End If
    End Sub

    ''' <summary>
    ''' Re-enables the owner's owner and disposes the owner, so this form must be shown with an
    ''' Owner that itself has an Owner.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Owner.Owner.Enabled = True
        Owner.Dispose()
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Me.Close()
    End Sub
End Class
