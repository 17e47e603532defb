'One test a job of ../shared/JOBS.md, through the program's own forms as the program joins them.
Imports Microsoft.Win32

Public Class JobTests

    <Fact>
    Public Sub StartShowsTodaysPictureWithSettingsApplied()
        UI.Run(Sub()
                   Fresh()
                   ' Start must apply these three stored settings to the form.
                   Settings().formOpacity = 0.8
                   Settings().topmost = True
                   Settings().formLoc = New Point(40, 30)
                   Dim main As Global.APoD.APoD = Start()
                   ' estDate is expected to be the Pacific date, even when Start stepped back a
                   ' day on the first.
                   Assert.Equal(PacificToday(), main.estDate)
                   ' The opacity is compared with a precision of 2, so a slightly rounded 0.8
                   ' still passes.
                   Assert.Equal(0.8, main.Opacity, 2)
                   Assert.True(main.TopMost)
                   Assert.True(main.ShowInTaskbar)
                   Assert.Equal(New Point(40, 30), main.Location)
                   ' The shown picture is 800 by 533 pixels, smaller than the 1440-pixel picture
                   ' that Save and fullscreen use.
                   Assert.Equal(New Size(800, 533), main.mainPic.Image.Size)
                   ' The explanation must hold the picker date as invariant month and day, for
                   ' example "March 14,".
                   Assert.Contains("<b>Explanation:</b> The sky as it stood on " & main.a_dtPicker.Value.ToString("MMMM d,", English), main.a_info.DocumentText)
                   ' The picture's tooltip carries the credit line.
                   Assert.Contains("Image Credit & Copyright: Stand-in Observatory", main.tipFileName.GetToolTip(main.mainPic))
               End Sub)
    End Sub

    <Fact>
    Public Sub PreviousAndNextMoveOneDayAndStopAtTheLatest()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' day is whatever Start settled on: today, or yesterday when today is the
                   ' first.
                   Dim day As Date = main.a_dtPicker.Value.Date
                   ' Shows waits for each new picture and title before the next step; Previous and
                   ' Left each go back one day, Next and Right forward.
                   Shows(main, Sub() Raise(main.a_Previous, "Click"), day.AddDays(-1))
                   Shows(main, Sub() Raise(main, "KeyDown", New KeyEventArgs(Keys.Left)), day.AddDays(-2))
                   Shows(main, Sub() Raise(main.a_next, "Click"), day.AddDays(-1))
                   Shows(main, Sub() Raise(main, "KeyDown", New KeyEventArgs(Keys.Right)), day)
                   ' Next is checked as disabled only when the start day really is today, since
                   ' Start moves back a day on the first.
                   If day = PacificToday() Then Assert.False(main.a_next.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub GoLoadsThePickedDate()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' Go stays disabled until the picker's date changes.
                   Assert.False(main.a_goDate.Enabled)
                   main.a_dtPicker.Value = #3/14/2020#
                   Assert.True(main.a_goDate.Enabled)
                   Shows(main, Sub() Raise(main.a_goDate, "Click"), #3/14/2020#)
               End Sub)
    End Sub

    <Fact>
    Public Sub AmazeMeLoadsADaySinceTheFirst()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' With no day given, Shows takes the date the picker ends on and checks that
                   ' day's page.
                   Dim day As Date = Shows(main, Sub() Raise(main.a_amaze, "Click"))
                   ' The random day must lie between the first date and the Pacific today.
                   Assert.InRange(day, #6/20/1995#, PacificToday())
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheLargerPictureToPictures()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' The current title names the file, so Save writes "APoD - <title>.jpg".
                   SavesTheLargerPicture(main, main.a_Title.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetWallpaperSavesItAndWritesTheDesktopStyle()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' The old file is deleted so the exists check proves this click wrote it.
                   File.Delete(Path.Combine(Pictures, "APoDWall.jpg"))
                   main.TileToolStripMenuItem.PerformClick()
                   ' The form's private task field is empty once the background job ends; WaitFor
                   ' pumps messages meanwhile.
                   WaitFor(Function() CStr(Field(main, "task")) = "")
                   Assert.True(File.Exists(Path.Combine(Pictures, "APoDWall.jpg")))
                   Using desktop As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
                       ' Tile means WallpaperStyle 0 with TileWallpaper 1 in the desktop key.
                       Assert.Equal("0", desktop.GetValue("WallpaperStyle"))
                       Assert.Equal("1", desktop.GetValue("TileWallpaper"))
                   End Using
                   Settings().Reload()
                   Assert.Equal("Tile", Settings().wallMode)
                   ' Under default settings the next change is about 30 minutes ahead.
                   Assert.InRange(Settings().nextWallChange, Date.Now.AddMinutes(29), Date.Now.AddMinutes(30))
               End Sub)
    End Sub

    <Fact>
    Public Sub FullscreenFillsTheScreenAndEscapeRestarts()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   Raise(main.a_fullscreen, "Click")
                   ' A disabled fullscreen button marks that fullscreen has been entered.
                   WaitFor(Function() Not main.a_fullscreen.Enabled)
                   Assert.Equal(Screen.PrimaryScreen.Bounds.Size, main.Size)
                   Assert.Equal(1440, main.mainPic.Image.Width)
                   Assert.False(main.a_panel.Visible)
                   ' Escape leaves fullscreen by restarting, so the form ends disposed.
                   Raise(main, "KeyDown", New KeyEventArgs(Keys.Escape))
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub VideoDayShowsAndCopiesTheVideoAddress()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' The current picture is kept to prove that a video day leaves the image
                   ' unchanged.
                   Dim picture As Image = main.mainPic.Image
                   ' Shows treats the first of a month as a video day and expects the embed
                   ' address as the title.
                   main.a_dtPicker.Value = #5/1/2019#
                   Shows(main, Sub() Raise(main.a_goDate, "Click"), #5/1/2019#)
                   Raise(main.a_Title, "Click")
                   ' On a video day the title click copies the video address, not the page
                   ' address.
                   Assert.Equal("https://www.youtube.com/embed/ap190501?rel=0", Clipboard.GetText())
                   Assert.Same(picture, main.mainPic.Image)
               End Sub)
    End Sub

    <Fact>
    Public Sub TitleClickCopiesThePageAddress()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   Raise(main.a_Title, "Click")
                   ' The page address is built from the picker date as yyMMdd; 14 March 2020 gives
                   ' ap200314.html.
                   Assert.Equal("http://apod.nasa.gov/apod/ap" & main.a_dtPicker.Value.ToString("yyMMdd") & ".html", Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub PictureClickTogglesThePanelAndMouseShowsTheNavigation()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' Losing focus hides the header and arrows; the mouse entering the picture
                   ' shows them again.
                   Raise(main, "LostFocus")
                   Assert.False(main.a_head.Visible Or main.a_next.Visible Or main.a_Previous.Visible)
                   Raise(main.mainPic, "MouseEnter")
                   Assert.True(main.a_head.Visible And main.a_next.Visible And main.a_Previous.Visible)
                   ' Each click on the picture flips the panel's visibility.
                   Raise(main.mainPic, "Click")
                   Assert.False(main.a_panel.Visible)
                   Raise(main.mainPic, "Click")
                   Assert.True(main.a_panel.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowControlsMoveMinimiseToTrayAndClose()
        UI.Run(Sub()
                   Fresh()
                   Settings().showInTaskBar = False
                   Dim main As Global.APoD.APoD = Start()
                   Dim place As Point = main.Location
                   ' The drag follows the cursor, so the cursor moves by 30, 20 between MouseDown
                   ' and MouseMove, and the form must move by the same amount.
                   Cursor.Position = New Point(500, 400)
                   Raise(main.a_move, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   Cursor.Position = New Point(530, 420)
                   Raise(main.a_move, "MouseMove", New MouseEventArgs(MouseButtons.Left, 1, 35, 25, 0))
                   Raise(main.a_move, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 35, 25, 0))
                   Assert.Equal(place + New Size(30, 20), main.Location)
                   Settings().Reload()
                   ' The new location must be saved to settings.
                   Assert.Equal(main.Location, Settings().formLoc)
                   Assert.False(main.ShowInTaskbar)
                   ' Minimise hides the form instead of leaving it in the taskbar.
                   Raise(main.a_minimize, "Click")
                   Assert.False(main.Visible)
                   Raise(main.a_close, "Click")
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub TrayRestoresTheWindowAndExits()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   main.Visible = False
                   ' Double-clicking the tray icon shows the form; the menu item does the same and
                   ' also restores the normal window state.
                   Raise(main.sysTray, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                   Assert.True(main.Visible)
                   main.Visible = False
                   main.OpenAPoDToolStripMenuItem.PerformClick()
                   Assert.True(main.Visible)
                   Assert.Equal(FormWindowState.Normal, main.WindowState)
                   main.ExitToolStripMenuItem.PerformClick()
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub DonationBoxClosesForGoodAndCopiesItsLinks()
        UI.Run(Sub()
                   Fresh()
                   Dim main As Global.APoD.APoD = Start()
                   ' Each donation link copies its address to the clipboard.
                   Raise(main.a_search, "Click")
                   Assert.Equal("http://www.searchkindly.org/", Clipboard.GetText())
                   Raise(main.a_care2, "Click")
                   Assert.Equal("http://www.care2.com/click-to-donate/", Clipboard.GetText())
                   ' Closing the box also saves donateBox as false, so it stays closed on later
                   ' starts.
                   Raise(main.a_closeDonate, "Click")
                   Assert.False(main.a_donate.Visible)
                   Settings().Reload()
                   Assert.False(Settings().donateBox)
               End Sub)
    End Sub

    <Fact>
    Public Sub OtherLanguagePassesTheTextsThroughTheTranslator()
        UI.Run(Sub()
                   Fresh()
                   ' With a language other than English, the texts are expected back with an "[fr]
                   ' " prefix.
                   Settings().lang = "fr"
                   Dim main As Global.APoD.APoD = Launch()
                   ' Launch and Show are used instead of Start, because Start's title check
                   ' expects the English title.
                   main.Show()
                   ' Translation adds round trips, so this wait allows 60 seconds.
                   WaitFor(Function() main.a_Title.Text.StartsWith("[fr] "), 60)
                   Assert.Contains("[fr] Explanation: The sky as it stood on", main.a_info.DocumentText)
                   Assert.StartsWith("[fr] ", main.tipFileName.GetToolTip(main.mainPic))
                   ' The credit line is expected unchanged inside the translated tooltip.
                   Assert.Contains("Image Credit & Copyright: Stand-in Observatory", main.tipFileName.GetToolTip(main.mainPic))
                   'Save, after the translation, still reads the picture's page.
                   SavesTheLargerPicture(main, "Sky of " & main.a_dtPicker.Value.ToString("MMMM d, yyyy", English))
               End Sub)
    End Sub

    <Fact>
    Public Sub WallTimerSetsARandomPictureAsWallpaper()
        UI.Run(Sub()
                   Fresh()
                   ' The auto change with a 5-minute timeout makes Start enable the wall timer.
                   Settings().autoWallChange = True
                   Settings().wallTimeOut = 5
                   Settings().nextWallChange = Date.Now.AddHours(1)
                   Dim main As Global.APoD.APoD = Start()
                   Assert.True(main.wallTimer.Enabled)
                   ' The interval is five minutes plus 15 s: 300000 + 15000 = 315000 ms.
                   Assert.Equal(5 * 60 * 1000 + 15000, main.wallTimer.Interval)
                   File.Delete(Path.Combine(Pictures, "APoDWall.jpg"))
                   ' Moving the due time into the past makes the next Tick change the wallpaper.
                   Settings().nextWallChange = Date.Now.AddMinutes(-1)
                   ' Tick runs again while the random day is a first, which Shows treats as a
                   ' video day with no picture.
                   Do
                       Raise(main.wallTimer, "Tick")
                   Loop While main.a_dtPicker.Value.Day = 1
                   ' Tick moves nextWallChange into the future once the wallpaper is set.
                   WaitFor(Function() Settings().nextWallChange > Date.Now)
                   Assert.True(File.Exists(Path.Combine(Pictures, "APoDWall.jpg")))
                   ' The new due time is 4 to 5 minutes ahead, matching wallTimeOut.
                   Assert.InRange(Settings().nextWallChange, Date.Now.AddMinutes(4), Date.Now.AddMinutes(5))
               End Sub)
    End Sub
End Class
