' Main window of a modem setup tool: it opens the PPPoE setup wizard, shows an about box, opens a
' forum page, and keeps a status bar current. The time panel is filled on load and refreshed on
' each timer tick. The tips panel shows a hint while the pointer is over a control and is cleared
' when it leaves. Closing the window clears the ARP cache.
Option Strict On
Option Explicit On 

Public Class frmTC_Manager

	Public Sub New()
		MyBase.New()

		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub

    Private Sub btnAutoSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSet.Click
        MsgBox( _
            "贴心提醒：" & vbCr & vbCr & _
            "设置前建议重置Modem设置，以防设置冲突，" & vbCr & _
            "并确认电脑IP和ModemIP在同一网段内。", MsgBoxStyle.Information, _
            "PPPoE智能设置向导")
        ' The wizard is shown modelessly, so Show returns at once and this handler ends. Disabling
        ' Me first keeps the main window from taking input while the wizard is owned by it.
        Dim AutoSet As New frmAutoSet
        AutoSet.Owner = Me
        Me.Enabled = False
        AutoSet.Show()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        MsgBox( _
            vbTab & "TRENDCHIP ADSL Modem配置管理程序 v" & Windows.Forms.Application.ProductVersion & vbCr & vbCr & _
            "本程序用于快速配置TRENDCHIP TC316X系列芯片ADSL Modem的PPPoE路由功能。" & vbCr & vbCr & _
            "此程序版权所有，某某网--示例论坛 http://www.forum.example/" & vbCr & vbCr & _
            "软件制作：DevWriter" & vbCr & vbCr & _
            "特别鸣谢：Helper 及 提供相关资料的朋友" & vbCr & vbCr & _
            "2005年12月 By DevWriter", _
            MsgBoxStyle.Information, "关于 TRENDCHIP Management Tool")
    End Sub

    ''' <summary>
    ''' Filling the panel here means the clock shows before the first timer tick.
    ''' </summary>
    Private Sub frmTC_Manager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sbpTime.Text = Now.ToLongTimeString
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        sbpTime.Text = Now.ToLongTimeString
    End Sub

    Private Sub picForum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picForum.Click
        ' Wait is False, so the browser launch does not block the UI thread.
        Shell("explorer http://www.forum.example/", AppWinStyle.MinimizedFocus, False)
    End Sub

    ''' <summary>
    ''' Runs "arp -d" in a minimized window as the form closes, without waiting for it to finish.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Shell("arp -d", AppWinStyle.MinimizedFocus)
    End Sub

    ''' <summary>
    ''' Each Enter/Leave pair sets a hint and then resets the same panel to empty.
    ''' </summary>
    Private Sub btnAutoSet_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSet.MouseEnter
        sbpTips.Text = "智能PPPoE设置"
    End Sub
    Private Sub btnAutoSet_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSet.MouseLeave
        sbpTips.Text = ""
    End Sub
    Private Sub btnAdvSet_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sbpTips.Text = "高级PPPoE设置"
    End Sub
    Private Sub btnAdvSet_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sbpTips.Text = ""
    End Sub
    Private Sub picForum_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picForum.MouseEnter
        sbpTips.Text = "访问我们"
    End Sub
    Private Sub picForum_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picForum.MouseLeave
        sbpTips.Text = ""
    End Sub
    Private Sub btnAbout_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.MouseEnter
        sbpTips.Text = "关于本软件"
    End Sub
    Private Sub btnAbout_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.MouseLeave
        sbpTips.Text = ""
    End Sub
End Class
