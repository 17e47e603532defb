'The rules and branches that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub IsOnlineTellsSiteUpSiteDownAndNoInternet()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Launch()
                   ' With no proxy everything is reachable and isOnline gives 0.
                   Assert.Equal(0, main.isOnline())
                   ' Only google.com bypasses the dead proxy, so Google answers but the site
                   ' fails, giving 1; with no bypass nothing answers, giving 2.
                   Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9/", False, New String() {"google\.com"})
                   Assert.Equal(1, main.isOnline())
                   Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9/")
                   Assert.Equal(2, main.isOnline())
               End Sub)
    End Sub

    <Fact>
    Public Sub FirstDayDisablesPrevious()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' On the first date Previous is disabled and Next stays enabled.
                   main.a_dtPicker.Value = #6/20/1995#
                   Shows(main, Sub() Raise(main.a_goDate, "Click"), #6/20/1995#)
                   Assert.False(main.a_Previous.Enabled)
                   Assert.True(main.a_next.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub RandomDateStaysBetweenTheStartAndToday()
        UI.Run(Sub()
                   ' A bare form is enough here, because RandomDate and setImgSize need no shown
                   ' page.
                   Using main As New Global.APoD.APoD()
                       For i As Integer = 1 To 300
                           ' The upper bound is the local Date.Now, not the Pacific today.
                           Assert.InRange(main.RandomDate(#6/20/1995#), #6/20/1995#, Date.Now)
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SetImgSizeKeepsTheRatioWithinTheTarget()
        UI.Run(Sub()
                   Using main As New Global.APoD.APoD(), wide As New Bitmap(1000, 500), tall As New Bitmap(400, 800)
                       ' For 1000×500 into 800×600 the width limits: the scale is 0.8, giving
                       ' 800×400. For 400×800 the height limits: the scale is 0.75, giving
                       ' 300×600.
                       Assert.Equal(New Size(800, 400), main.setImgSize(wide, 800, 600).Size)
                       Assert.Equal(New Size(300, 600), main.setImgSize(tall, 800, 600).Size)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SmallPictureKeepsTheDesignedSurface()
        UI.Run(Sub()
                   Fresh()
                   Settings().formSize = New Size(635, 245)
                   Dim main As Global.APoD.APoD = Start()
                   ' A saved size of 635×245 still yields a 345-pixel-high form, and the picture
                   ' is centred, not stretched.
                   Assert.Equal(New Size(635, 345), main.Size)
                   Assert.Equal(PictureBoxSizeMode.CenterImage, main.mainPic.SizeMode)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsModesSetTheMinutesAndCancelKeepsThem()
        UI.Run(Sub()
                   Fresh()
                   Dim dialog As Global.APoD.Settings = Forms().Settings
                   dialog.Show()
                   ' Without the auto change, the mode choice and minutes box are disabled.
                   Assert.False(dialog.chooseMode.Enabled Or dialog.a_minutes.Enabled)
                   ' Turning the auto change on selects amazeMe and enables the minutes.
                   dialog.autoWallMode.Checked = True
                   Assert.True(dialog.amazeMe.Checked And dialog.a_minutes.Enabled)
                   dialog.eachDay.Checked = True
                   ' eachDay fixes the minutes at 1440 and locks the box; amazeMe resets them to
                   ' 30 and unlocks it.
                   Assert.Equal(1440D, dialog.a_minutes.Value)
                   Assert.False(dialog.a_minutes.Enabled)
                   dialog.amazeMe.Checked = True
                   Assert.Equal(30D, dialog.a_minutes.Value)
                   Assert.True(dialog.a_minutes.Enabled)
                   ' Cancel closes without saving, so autoWallChange is still false after Reload.
                   dialog.a_cancel.PerformClick()
                   Assert.True(dialog.IsDisposed)
                   Settings().Reload()
                   Assert.False(Settings().autoWallChange)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSelectsTheSavedLanguage()
        UI.Run(Sub()
                   Fresh()
                   Settings().lang = "fr"
                   Forms().Settings.Show()
                   ' The saved code "fr" selects the entry "fr,French", since items are code,name
                   ' pairs.
                   Assert.Equal("fr,French", Forms().Settings.setLang.SelectedItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterRefusesAnEmptyAddress()
        UI.Run(Sub()
                   Fresh()
                   Dim register As Global.APoD.Register = Forms().Register
                   register.Show()
                   ' A single space counts as empty: Save shows a Register box, answered OK, and
                   ' the dialog stays open with nothing stored.
                   register.emailID.Text = " "
                   Assert.StartsWith("APoD - Register", Answer(DialogResult.OK, AddressOf register.regSave.PerformClick))
                   Assert.False(register.IsDisposed)
                   Assert.Equal("", Settings().userEmailID)
                   Assert.False(Settings().isRegistered)
               End Sub)
    End Sub
End Class
