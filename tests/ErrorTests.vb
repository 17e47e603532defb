'The error screen and what it offers: exit, the other mirror, or a report by mail.
Public Class ErrorTests

    <Fact>
    Public Sub MissingDayShowsTheErrorScreenAndNoExits()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' MaxDate is raised first so the picker can take tomorrow's Pacific date, a day
                   ' that has no page yet.
                   main.a_dtPicker.MaxDate = PacificToday().AddDays(1)
                   main.a_dtPicker.Value = PacificToday().AddDays(1)
                   ' Answer presses No on the box that Go raises and returns its caption and text;
                   ' with No the program exits.
                   Dim box As String = Answer(DialogResult.No, Sub() Raise(main.a_goDate, "Click"))
                   Assert.StartsWith("ERROR!", box)
                   ' The text must carry the step path as well as the error.
                   Assert.Contains("loadWebsite>whatToTry", box)
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReportIsMailedThenTheProgramRestarts()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' Deleting first means the read below can only see the report this call writes.
                   File.Delete("/tmp/apod-mail.txt")
                   ' Yes on the error box sends the report, then the form closes for the restart.
                   Assert.StartsWith("ERROR!", Answer(DialogResult.Yes, Sub() main.errorHandler("test failure")))
                   Dim mail As String = File.ReadAllText("/tmp/apod-mail.txt")
                   Assert.Contains("User: apod.reports@mail.example", mail)
                   Assert.Contains("Exception: test failure", mail)
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub SiteDownOffersTheOtherMirrorAndRestarts()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' The proxy is dead but bypassed for google.com, so the general check succeeds
                   ' while the APoD site fails: the site-down case.
                   Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9/", False, New String() {"google\.com"})
                   Assert.StartsWith("APoD Website Down!", Answer(DialogResult.Yes, Sub() main.errorHandler("test failure")))
                   Settings().Reload()
                   ' Answering Yes stores the other mirror in webMirror.
                   Assert.Equal("http://www.star.ucl.ac.uk/~apod/apod/", Settings().webMirror)
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub NoInternetExits()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' With no bypass list every request fails, the no-internet case.
                   Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9/")
                   'A handler that runs past the end of a wait does not make the wait endless.
                   Dim slow As New Windows.Forms.Timer With {.Interval = 500}
                   AddHandler slow.Tick, Sub()
                                             slow.Stop()
                                             Threading.Thread.Sleep(4000)
                                         End Sub
                   slow.Start()
                   ' No Answer wraps this call, so a message box shown here would be closed by
                   ' Run's watchdog and fail the test; the form must still end disposed.
                   main.errorHandler("test failure")
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub
End Class
