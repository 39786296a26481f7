''' <summary>
''' Checks the main window through the Ui helpers: the status-bar clock and the wizard button's tip,
''' the About box, and the external calls made when the forum picture is clicked and when the window
''' closes.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub ShowsClockAndTipForWizardButton()
        ' Starting the range one second early keeps the check passing when the clock text, read
        ' back by CDate, has no fractions of a second.
        Dim shown As TimeSpan = Now.TimeOfDay - TimeSpan.FromSeconds(1)
        Using main As New frmTC_Manager
            main.Show()
            WaitFor(Function() main.Visible)
            Assert.InRange(CDate(main.sbpTime.Text).TimeOfDay, shown, Now.TimeOfDay)

            ' Raise calls the protected OnMouseEnter, so the tip handler runs as it would for a
            ' real pointer; leaving must clear the tip again.
            Raise(main.btnAutoSet, "OnMouseEnter")
            Assert.Equal("智能PPPoE设置", main.sbpTips.Text)
            Raise(main.btnAutoSet, "OnMouseLeave")
            Assert.Equal("", main.sbpTips.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsVersion()
        Using main As New frmTC_Manager
            main.Show()
            Act(Sub() main.btnAbout.PerformClick())
            Assert.Equal("关于 TRENDCHIP Management Tool", ExpectBox("程序 v1.0.0" & vbCr))
        End Using
    End Sub

    <Fact>
    Public Sub ForumLinkOpensExplorerAndClosingClearsArpCache()
        Dim main As New frmTC_Manager
        main.Show()
        Raise(main.picForum, "OnClick")
        ExpectStubCall("explorer http://www.forum.example/")
        Act(Sub() main.Close())
        ' ExpectStubCall searches only after the explorer call already matched, so this also
        ' checks that the ARP cache is cleared after it, on closing.
        ExpectStubCall("arp -d")
    End Sub
End Class
