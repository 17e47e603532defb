'The Settings, Register and About dialogs, as the main form opens them.
Imports Microsoft.Win32

Public Class DialogTests

    <Fact>
    Public Sub SettingsShowsTheSettingsAndSaveWritesThemThenRestarts()
        UI.Run(Sub()
                   Fresh()
                   ' These values are what the dialog must show on opening: 45 becomes the minutes
                   ' box, and later the gap to the next wall change.
                   Settings().topmost = True
                   Settings().autoWallChange = True
                   Settings().wallTimeOut = 45
                   Settings().nextWallChange = Date.Now.AddHours(1)
                   Dim main As Global.APoD.APoD = Start()
                   ' Raise calls the protected OnClick, so the program's own handler opens the
                   ' dialog, and Forms().Settings then returns that same default instance.
                   Raise(main.a_settings, "Click")
                   Dim dialog As Global.APoD.Settings = Forms().Settings
                   ' amazeMe is expected checked although only the auto change and the minutes
                   ' were set.
                   Assert.True(dialog.a_topmost.Checked And dialog.autoWallMode.Checked And dialog.amazeMe.Checked)
                   Assert.Equal(45D, dialog.a_minutes.Value)
                   dialog.startup.Checked = True
                   dialog.toTray.Checked = True
                   dialog.a_opacity.Value = 0.5D
                   dialog.a_width.Value = 700
                   dialog.setLang.SelectedItem = "de,German"
                   Assert.Contains("ko,Korean", dialog.setLang.Items.Cast(Of String)())
                   ' Save disposes both the dialog and the main form, as a restart does; UI's
                   ' module constructor makes a restarted copy exit before it can run the tests
                   ' again.
                   dialog.saveSettings.PerformClick()
                   Assert.True(dialog.IsDisposed And main.IsDisposed)
                   Using run As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                       ' The Run value is the executable's full path in double quotes, rebuilt
                       ' here from its directory and file name.
                       Assert.Equal("""" & Path.GetDirectoryName(Application.ExecutablePath) & "\" & Path.GetFileName(Application.ExecutablePath) & """", run.GetValue("Start APoD"))
                   End Using
                   ' Reload reads the stored values back, so the asserts check what Save wrote
                   ' rather than the copy in memory.
                   Settings().Reload()
                   Assert.True(Settings().startWindows)
                   Assert.False(Settings().showInTaskBar)
                   Assert.Equal(0.5, Settings().formOpacity)
                   ' Only the width was edited; the height is expected at 600.
                   Assert.Equal(New Size(700, 600), Settings().formSize)
                   Assert.Equal("de", Settings().lang)
                   ' nextWallChange started an hour ahead, so landing 44 to 45 minutes out shows
                   ' that Save recomputes it from the 45 minutes.
                   Assert.InRange(Settings().nextWallChange, Date.Now.AddMinutes(44), Date.Now.AddMinutes(45))
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterStoresTheAddress()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   Raise(main.a_settings, "Click")
                   Dim dialog As Global.APoD.Settings = Forms().Settings
                   ' Opening Register closes the Settings dialog.
                   dialog.regButton.PerformClick()
                   Dim register As Global.APoD.Register = Forms().Register
                   Assert.True(dialog.IsDisposed And register.Visible)
                   register.emailID.Text = "reader@mail.example"
                   register.regSave.PerformClick()
                   Assert.True(register.IsDisposed)
                   Settings().Reload()
                   Assert.Equal("reader@mail.example", Settings().userEmailID)
                   Assert.True(Settings().isRegistered)
                   Raise(main.a_settings, "Click")
                   ' Once registered, the reopened dialog greys out its register button.
                   Assert.False(Forms().Settings.regButton.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        UI.Run(Sub()
                   Fresh()
                   ' Launch builds the main form without Start's wait for the page, since About
                   ' needs no picture.
                   Raise(Launch().a_about, "Click")
                   Dim about As Global.APoD.About = Forms().About
                   Assert.True(about.Visible)
                   Assert.StartsWith("APoD", about.a_name.Text)
                   Assert.Equal("Version 1.2.0", about.a_version.Text)
                   about.a_ok.PerformClick()
                   Assert.True(about.IsDisposed)
               End Sub)
    End Sub
End Class
