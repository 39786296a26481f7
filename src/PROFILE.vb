' Builds an ordered list of modem console command strings: each setter appends its fixed commands
' to one shared ArrayList, and frmTelnet sends them in that order over telnet. Call order is
' therefore send order. Entries in parentheses are not commands: frmTelnet takes each one as the
' reply text it must find after the command just before it. getModemIP and getPass return the
' address and password frmTelnet connects with.
Option Strict Off
Option Explicit On

Public Class PROFILE
    ''' <summary>
    ''' Append-only: nothing in the class removes entries, so calling a setter twice queues its
    ''' commands twice.
    ''' </summary>
    Dim mySetting As New ArrayList
    ''' <summary>
    ''' modemIP stays Nothing until setDHCPserver runs, and frmTelnet parses it as the telnet
    ''' address.
    ''' </summary>
    Dim modemIP, LoginPass As String
    Public Sub setLoginPass(ByVal Pass As String)
        LoginPass = Pass
    End Sub
    Public Sub setRouterMode()
        mySetting.Add("sys bridge off")
        mySetting.Add("sys routeip on")
        mySetting.Add("set cpe bridge off")
        mySetting.Add("set cpe iproute on")

    End Sub
    Public Sub clearVC()

        mySetting.Add("wan atm vcpool clear")
        mySetting.Add("set wan clear 0")
        mySetting.Add("set wan clear 1")
        mySetting.Add("set wan clear 2")
        mySetting.Add("set wan clear 3")
        mySetting.Add("set wan clear 4")
        mySetting.Add("set wan clear 5")
        mySetting.Add("set wan clear 6")
        mySetting.Add("set wan clear 7")
    End Sub
    Public Sub setWAN(ByVal VPI As Integer, ByVal VCI As Integer)
        mySetting.Add("set wan node 0 ADSL")
        mySetting.Add("set wan disable")
        mySetting.Add("set wan encap ppp")
        mySetting.Add("set wan mux llc")
        ' The integers are concatenated in decimal, so VPI 8 and VCI 35 give "set wan vpi 8" and
        ' "set wan vci 35".
        mySetting.Add("set wan vpi " & VPI)
        mySetting.Add("set wan vci " & VCI)
        mySetting.Add("set wan iproute")
        mySetting.Add("set wan sua on")
        mySetting.Add("set wan multicast none")
        mySetting.Add("set wan wanip dynamic")
        mySetting.Add("set wan rip none")
    End Sub
    Public Sub setWANAccount(ByVal user As String, ByVal pass As String)
        mySetting.Add("set wan ppp username " & user)
        mySetting.Add("set wan ppp password " & pass)
        mySetting.Add("set wan ppp auth both")
        mySetting.Add("set wan enable")
        ' Reply text for "set wan enable". frmTelnet waits 2.5 seconds after that command and
        ' reports a failure if the reply lacks this text.
        mySetting.Add("(Channel 0 is enabled)")
        mySetting.Add("set wan save")
        mySetting.Add("(save to remotenode 0)")
    End Sub
    Public Sub setWANnode()
        mySetting.Add("wan node index 1")
        mySetting.Add("wan node disable")
        mySetting.Add("wan node encap pppoe")
        mySetting.Add("wan node ispname ADSL")
        mySetting.Add("wan node service ChinAdsl")
        mySetting.Add("wan node nat sua")
        mySetting.Add("wan node qos ubr")
        mySetting.Add("wan node pcr 0")
        mySetting.Add("wan node scr 0")
        mySetting.Add("wan node mbs 0")
    End Sub
    Public Sub setWANnodeAccount(ByVal user As String, ByVal pass As String)
        mySetting.Add("wan node ppp username " & user)
        mySetting.Add("wan node ppp password " & pass)
        mySetting.Add("wan node ppp authen both")
    End Sub
    Public Sub setWANConnection(ByVal idletime As Integer, ByVal autoReconn As Boolean)
        mySetting.Add("wan node ppp idletime " & idletime)
        mySetting.Add("wan node callsch 0 0 0 0")
        ' True queues "nailedup on" and False queues "nailedup off"; idletime is queued unchanged
        ' either way.
        If autoReconn = True Then
            mySetting.Add("wan node nailedup on")
        Else
            mySetting.Add("wan node nailedup off")
        End If
        mySetting.Add("wan node enable")
        mySetting.Add("(WAN node 1 is enabled)")
        mySetting.Add("wan node save")
        mySetting.Add("(wan node: save ok)")
    End Sub
    Public Sub blockSNMP()
        mySetting.Add("sys snmp clear")
        mySetting.Add("sys snmp save")
        mySetting.Add("(sys snmp: save ok)")
    End Sub
    Public Sub setDHCPserver(ByVal IP As String, ByVal Mask As String)

        Dim shortIP As String

        modemIP = IP

        shortIP = IP.Substring(0, IP.LastIndexOf("."))

        mySetting.Add("lan index 1")
        mySetting.Add("(enif0 is selected)")
        mySetting.Add("lan ipaddr " & IP & " " & Mask)
        mySetting.Add("lan rip none rip2b")
        mySetting.Add("lan multicast none")
        mySetting.Add("lan dhcp mode server")
        mySetting.Add("lan dhcp server pool " & shortIP & ".10 16")
        mySetting.Add("lan dhcp server dnserver 0.0.0.0 0.0.0.0")
        mySetting.Add("lan dhcp server gateway " & IP)
        mySetting.Add("lan dhcp server renewaltime 604800")
        mySetting.Add("lan save")
        mySetting.Add("(lan: save ok)")
    End Sub
    ''' <summary>
    ''' frmTelnet sends the list's final entry only after it sees a "&gt;" prompt, so this call
    ''' belongs last.
    ''' </summary>
    Public Sub reboot()
        mySetting.Add("set reboot")
    End Sub
    Public Function getProfile() As ArrayList
        ' Returns the live list rather than a copy, so later setter calls still show up in it.
        getProfile = mySetting
    End Function
    Public Function getModemIP() As String
        getModemIP = modemIP
    End Function
    Public Function getPass() As String
        getPass = LoginPass
    End Function
End Class
