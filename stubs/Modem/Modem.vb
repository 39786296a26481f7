''' <summary>
''' Stand-in for the TrendChip ADSL modem's telnet console, a device that is not here. It listens
''' on port 23 of the address given, asks for the console password given, then answers each
''' command line as the console does: it prints the line, echoes it, prints the confirmation of the
''' commands that have one, and prompts again. "set reboot" ends the session. It sets nothing up.
''' Usage: mono Modem.exe address password
''' </summary>
Module Modem
    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Parse(args(0)), 23)
        listener.Start()
        Console.WriteLine("Listening on " & args(0) & ":23")
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Session(client.GetStream(), args(1))
                Catch ex As IO.IOException
                    ' The program dropped the connection; wait for the next one.
                End Try
            End Using
        Loop
    End Sub

    Private Sub Session(ByVal stream As NetworkStream, ByVal password As String)
        Dim reader As New IO.StreamReader(stream, Text.Encoding.ASCII)
        Dim writer As New IO.StreamWriter(stream, Text.Encoding.ASCII) With {.AutoFlush = True}
        Dim line As String
        Do
            writer.Write(vbCrLf & "Password: ")
            line = reader.ReadLine()
            If line Is Nothing Then Return
        Loop Until line = password
        writer.Write(vbCrLf & "Copyright (c) 2005 TrendChip Technologies Corp." & vbCrLf & "tc> ")

        ' The node each confirmation names follows the session's last selection.
        Dim wanNode, nodeIndex As String
        Do
            line = reader.ReadLine()
            If line Is Nothing Then Return
            Console.WriteLine(line)
            If line = "set reboot" Then Return
            Dim words As String() = line.Split(" "c)
            Dim reply As String = Nothing
            If line.StartsWith("set wan node ") Then wanNode = words(3)
            If line.StartsWith("wan node index ") Then nodeIndex = words(3)
            If line.StartsWith("lan index ") Then reply = "enif" & (CInt(words(2)) - 1) & " is selected"
            Select Case line
                Case "set wan enable" : reply = "Channel " & wanNode & " is enabled"
                Case "set wan save" : reply = "save to remotenode " & wanNode
                Case "wan node enable" : reply = "WAN node " & nodeIndex & " is enabled"
                Case "wan node save" : reply = "wan node: save ok"
                Case "sys snmp save" : reply = "sys snmp: save ok"
                Case "lan save" : reply = "lan: save ok"
            End Select
            writer.Write(line & vbCrLf & If(reply Is Nothing, "", reply & vbCrLf) & "tc> ")
        Loop
    End Sub
End Module
