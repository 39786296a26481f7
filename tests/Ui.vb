<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms under test: pumps their messages and answers every message box that opens
''' meanwhile, recording its caption and text.
''' </summary>
Public Module Ui
    ''' <summary>The file the explorer and arp stand-ins in stubs/ append their calls to.</summary>
    Public ReadOnly StubsLog As String = IO.Path.GetTempFileName()
    Public Boxes As New List(Of String())
    ''' <summary>What the next boxes are answered with (Yes/No for a YesNo box).</summary>
    Public Answer As DialogResult = DialogResult.OK
    <ThreadStatic> Private answering As Timer

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                Dim text As String = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                SyncLock Boxes
                    Boxes.Add(New String() {f.Text, text})
                End SyncLock
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Sub New()
        Environment.SetEnvironmentVariable("STUBS_LOG", StubsLog)
    End Sub

    Private stubCallsSeen As Integer

    ''' <summary>Waits until a stand-in in stubs/ is called with this line, after the calls already expected.</summary>
    Public Sub ExpectStubCall(ByVal line As String)
        WaitFor(Function()
                    Dim calls As String() = IO.File.ReadAllLines(StubsLog)
                    Dim found As Integer = Array.IndexOf(calls, line, stubCallsSeen)
                    If found >= 0 Then stubCallsSeen = found + 1
                    Return found >= 0
                End Function)
    End Sub

    ''' <summary>Runs the action with boxes answered on this thread's message loop.</summary>
    Public Sub Act(ByVal action As Action)
        If answering Is Nothing Then
            answering = New Timer With {.Interval = 50}
            AddHandler answering.Tick, AddressOf AnswerBoxes
            answering.Start()
        End If
        action()
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        Act(Sub() GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {If(e, EventArgs.Empty)}))
    End Sub

    ''' <summary>Types the keys into the box as the keyboard does: a WM_CHAR message each, key filters and all.</summary>
    Public Sub Type(ByVal box As TextBox, ByVal keys As String)
        Dim wndProc As MethodInfo = GetType(TextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key As Char In keys
            Act(Sub() wndProc.Invoke(box, New Object() {Message.Create(box.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)}))
        Next
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the given seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim deadline As DateTime = Now.AddSeconds(seconds)
        Act(Sub()
                Do Until condition()
                    If Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
            End Sub)
    End Sub

    ''' <summary>Waits until a box with this text has been answered; returns its caption.</summary>
    Public Function ExpectBox(ByVal text As String, Optional ByVal seconds As Integer = 10) As String
        Dim found As String() = Nothing
        WaitFor(Function()
                    SyncLock Boxes
                        found = Boxes.FirstOrDefault(Function(b) b(1).Contains(text))
                        Boxes.Remove(found)
                    End SyncLock
                    Return found IsNot Nothing
                End Function, seconds)
        Return found(0)
    End Function
End Module
