''' <summary>
''' Drives the forms under test: pumps their messages and answers every message box that opens
''' meanwhile, recording its caption and text.
''' </summary>
Public Module Ui
    Public Boxes As New List(Of String())
    ''' <summary>What the next boxes are answered with (Yes/No for a YesNo box).</summary>
    Public Answer As DialogResult = DialogResult.OK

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

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Public Sub Raise(ByVal control As Control, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the given seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim deadline As DateTime = Now.AddSeconds(seconds)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, AddressOf AnswerBoxes
            t.Start()
            Do Until condition()
                If Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Using
    End Sub

    ''' <summary>Waits until a box with this text has been answered.</summary>
    Public Function ExpectBox(ByVal text As String, Optional ByVal seconds As Integer = 10) As String()
        Dim found As String() = Nothing
        WaitFor(Function()
                    SyncLock Boxes
                        found = Boxes.FirstOrDefault(Function(b) b(1).Contains(text))
                    End SyncLock
                    Return found IsNot Nothing
                End Function, seconds)
        Return found
    End Function
End Module
