' A settings form that loads saved preferences into its controls and writes edited ones back. On
' load it fills the controls from My.Settings, limits the size inputs to the primary screen, and
' picks the language and wallpaper mode. On save it stores each control in My.Settings, adds or
' removes a startup entry under the current user's Run key, computes the next wallpaper change,
' updates the APoD form's wallTimer, and restarts the application. The autoWallMode and eachDay
' handlers keep the interval controls consistent, with 1440 minutes meaning a daily change.
Imports Microsoft.Win32

Public Class Settings
    Dim execPath As String = (New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath)).DirectoryName
    Dim exec As String = System.IO.Path.GetFileName(System.Windows.Forms.Application.ExecutablePath)
    Dim regKey As RegistryKey

    Sub saveSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles saveSettings.Click
        Try
            regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

            If (startup.Checked) Then
                ' The path is wrapped in quotes so that a folder containing spaces is still read
                ' as one command.
                regKey.SetValue("Start APoD", """" & execPath & "\" & exec & """")
                My.Settings.startWindows = True
            Else
                Try
                    ' Passing False means a missing value is not an error; any other failure is
                    ' swallowed here, leaving startWindows unchanged.
                    regKey.DeleteValue("Start APoD", False)
                    My.Settings.startWindows = False
                Catch ex As Exception
                End Try
            End If

            regKey.Close()

            If (toTray.Checked) Then
                My.Settings.showInTaskBar = False
            Else
                My.Settings.showInTaskBar = True
            End If

            If (a_topmost.Checked) Then
                My.Settings.topmost = True
            Else
                My.Settings.topmost = False
            End If

            If (autoWallMode.Checked) Then
                My.Settings.autoWallChange = True
            Else
                My.Settings.autoWallChange = False
            End If

            My.Settings.wallTimeOut = a_minutes.Value
            My.Settings.formOpacity = a_opacity.Value
            My.Settings.donateBox = viewDonate.Checked
            My.Settings.wallMode = setWallpaperMode.SelectedItem.ToString
            My.Settings.formSize = New Size(a_width.Value, a_height.Value)
            ' Keeps the text before the first comma, so "en, English" gives "en"; an item with no
            ' comma makes the length -1, which throws and is reported by the outer handler.
            My.Settings.lang = Mid$(setLang.SelectedItem.ToString(), 1, InStr(setLang.SelectedItem.ToString, ",") - 1)

            If (eachDay.Checked) Then  'Set Next Scheduled Update
                ' In daily mode the next change is counted from APoD.estDate rather than from now,
                ' so 1440 minutes lands one day after that date.
                My.Settings.nextWallChange = DateAdd(DateInterval.Minute, a_minutes.Value, APoD.estDate)
            Else
                My.Settings.nextWallChange = DateAdd(DateInterval.Minute, a_minutes.Value, Date.Now)
            End If

            My.Settings.Save()
            APoD.wallTimer.Enabled = My.Settings.autoWallChange 'Update the wall timer
            ' Converts minutes to milliseconds and adds 15 seconds, so 30 minutes gives 1,815,000
            ' ms.
            APoD.wallTimer.Interval = My.Settings.wallTimeOut * 60 * 1000 + 15000 'Update the wall timer interval
            ' The restart reloads everything from the saved settings, so the timer changes above
            ' only apply until then.
            Application.Restart()

        Catch ex As Exception
            APoD.errorHandler("saveSettings_Click " & ex.Message)
        End Try
    End Sub

    Sub a_cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles a_cancel.Click
        Me.Close()
    End Sub

    Sub Settings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            'Fetch Registration Status
            regButton.Enabled = Not My.Settings.isRegistered

            'Set form Components From Settings
            toTray.Checked = Not My.Settings.showInTaskBar
            a_topmost.Checked = My.Settings.topmost
            ' The opacity control's Value is Decimal, so the stored setting is converted first.
            a_opacity.Value = CDec(My.Settings.formOpacity)
            startup.Checked = My.Settings.startWindows
            viewDonate.Checked = My.Settings.donateBox
            a_minutes.Value = My.Settings.wallTimeOut
            autoWallMode.Checked = My.Settings.autoWallChange

            ' Setting Checked to the value it already has raises no CheckedChanged event, so the
            ' handler is called directly to disable the interval controls.
            If (Not autoWallMode.Checked) Then autoWallMode_CheckedChanged(sender, e) 'Set the correct state for the autowall mode

            'Set Screen Resolution Limits
            a_width.Maximum = Screen.PrimaryScreen.Bounds.Width
            ' The maxima must be set before the values below, because a value above Maximum is
            ' rejected by the control.
            a_height.Maximum = Screen.PrimaryScreen.Bounds.Height

            'Set Width and Height in the form component
            a_width.Value = My.Settings.formSize.Width
            a_height.Value = My.Settings.formSize.Height

            'Set Selected Language
            Dim objIndex As Integer = 0
            ' Items are matched on their code before the comma; if none matches, the first item
            ' stays selected.
            For i As Integer = 0 To setLang.Items.Count - 1
                If (Split(setLang.Items.Item(i), ",")(0) = My.Settings.lang) Then
                    objIndex = i
                    Exit For
                End If
            Next
            setLang.SelectedIndex = objIndex

            ' Fit and Fill are offered only on Windows versions with major number 6 or higher; a
            ' saved mode missing from the list leaves the selection unset.
            If (Environment.OSVersion.Version.Major >= 6) Then 'Vista and later
                setWallpaperMode.Items.Add("Fit")
                setWallpaperMode.Items.Add("Fill")
            End If
            setWallpaperMode.SelectedItem = My.Settings.wallMode

            'Set Next walpaper update text
            nextWallUpdate.Text = "Next Scheduled Wallpaper Update: " & (DateAdd(DateInterval.Second, 15, My.Settings.nextWallChange))

        Catch ex As Exception
            APoD.errorHandler("Settings_Load " & ex.Message)
        End Try
    End Sub

    Sub autoWallMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles autoWallMode.CheckedChanged
        If (autoWallMode.Checked) Then
            chooseMode.Enabled = True
            ' A stored interval of exactly 1440 minutes is read as daily mode; selecting a radio
            ' button checks it and can raise eachDay_CheckedChanged.
            If (a_minutes.Value = 1440) Then
                eachDay.Select()
            Else
                amazeMe.Select()
            End If
            If (amazeMe.Checked) Then
                a_minutes.Enabled = True
            End If
        Else
            chooseMode.Enabled = False
            a_minutes.Enabled = False
        End If
    End Sub

    Sub eachDay_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles eachDay.CheckedChanged
        ' Handles eachDay's change but tests amazeMe: custom mode unlocks the minutes and resets
        ' them to 30, while daily mode locks them at 1440.
        If (amazeMe.Checked) Then
            a_minutes.Enabled = True
            a_minutes.Value = 30
        Else
            a_minutes.Enabled = False
            a_minutes.Value = 1440 'Day Period
        End If
    End Sub

    Sub regButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles regButton.Click
        ' The form closes before Register opens, so settings edited here but not saved are
        ' dropped.
        Me.Close()
        Register.Show()
    End Sub

End Class
