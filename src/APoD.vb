Imports Microsoft.Win32
Imports System.IO

Partial Public Class APoD
    Private Declare Auto Function SystemParametersInfo Lib "user32.dll" ( _
        ByVal uAction As Integer, _
        ByVal uParam As Integer, _
        ByVal lpvParam As String, _
        ByVal fuWinIni As Integer) As Integer

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = &H1
    Private Const SPIF_SENDWININICHANGE As Integer = &H2

    Public Const version As String = "1.2.0" 'APoD Version 1.2.0
    Dim pacificZone As String = If(Environment.OSVersion.Platform = PlatformID.Unix, "America/Los_Angeles", "Pacific Standard Time") 'Pacific time zone, as Unix and Windows name it
    Public estDate As Date = TimeZoneInfo.ConvertTimeBySystemTimeZoneId(Date.UtcNow, pacificZone) 'Estimated internet date (pacific date), taken from the time server if possible, else pacific time from GMT, with daylight saving
    Dim app_path As String = New FileInfo(Application.ExecutablePath).DirectoryName 'Application Location Path in FileInfo Format
    Dim vMoveForm As Boolean = False 'For MovingMainForm
    Dim voldmx As Integer 'Form Movement
    Dim voldmy As Integer 'Form Movement
    Dim voldfx As Integer 'Form Movement
    Dim voldfy As Integer 'Form Movement
    Dim endTime As Date = Nothing 'Time to loop until while waiting
    Dim picDate As Date = estDate 'Current Image Date, Initially set to ESTDATE (PACIFIC DATE)
    Dim picUrl As String = Nothing 'Image Page Link (Compiled & added with proper WebMirror for Navigating & other Operations)
    Dim src As String = Nothing 'Current Image Source
    Dim title As String = Nothing 'Current Image Title
    Dim info As String = Nothing 'Current Image Explanation (html format)
    Dim infoText As String = Nothing 'Current Image Explanation (InnerText)
    Dim tip As String = Nothing 'Current Image Credit Info for displaying when you move your mouse on the Image
    Dim task As String = "" 'Used for following tasks -> setting image as desktop background, Saving Image by Savebutton
    Dim highResPicLink As String = Nothing 'Higher Resolution Picture Link if available, else original link
    Dim dateCount As Double = 0 '-1 Or 1, setting date for Prev <<, --next>> Buttons
    Dim loading As Boolean = True 'Used for managing controls when app is busy
    Dim isError As Boolean = False 'Used for managing data queries and also for disabling save buttons when image is not loaded
    Dim isVideo As Boolean = False
    Dim fullscreen_mode As Boolean = False 'true when fullscreen viewing else false
    Dim sendedBy As String = Nothing 'the control which launched the picUrl Query i.e. "a_amaze", "a_next", "a_Previous", "a_goDate"

    'VARIABLES FOR IMAGES & other picture/pictureBoxes
    Dim pic As System.Drawing.Image = My.Resources.loading 'Temporary Variable to hold low-mid resolution image, initially loading image until next image loads
    Dim highResPic As System.Drawing.Image = My.Resources.loading 'Temporary Variable to hold high resolution image, initially loading image until next image loads
    Dim doc As HtmlDocument = Nothing 'Empty HTML Document
    Dim imgSavePath As String = My.Computer.FileSystem.SpecialDirectories.MyPictures

    Public Function getInternetTime()
        Try 'Try begins
            Dim webTime As String = "" 'WebTime Extracted from HTML Element
            Dim webDate As String = "" 'WebDate Extracted from HTML Element

            'Now, navigate & get day & time
            wbrWebSite.Navigate(My.Settings.timeServer) 'Navigate to Date Site

            endTime = DateAdd(DateInterval.Second, 15, Date.Now) 'Get Date 15 seconds later (If internet is slow at client's end)
            While wbrWebSite.ReadyState <> WebBrowserReadyState.Complete AndAlso Date.Now < endTime 'Loop Start
                Application.DoEvents()
            End While 'Loop End

            doc = wbrWebSite.Document 'reads the document into HTML Document
            If doc IsNot Nothing Then 'Date Works
                Dim divs As HtmlElement = doc.GetElementById("analog-digital") 'gets the analog-digital div element which contains date & time
                webTime = divs.GetAttribute("innerText") 'in the format of Monday, February 07, 2011 9:53:31 PM NOTETIME IS IN PST
                webTime = Trim(webTime) 'Remove unnecessary spaces
                For Each allStrong As HtmlElement In doc.GetElementsByTagName("strong") 'this foreach loop is for getting date in correct format
                    webDate = allStrong.GetAttribute("innerText") 'Gets Text for Date as the date is stored inside "strong" tag
                    If InStr(webDate, My.Settings.thisYear) Then 'if year is found, Return
                        webDate = Trim(webDate) 'Remove unnecessary spaces
                        Exit For 'Break
                    End If
                Next allStrong
            End If
            estDate = Date.Parse(webDate & " " & webTime) 'creates Date Object for your use

            'if the parsed date is before the first possible date, fall back to pacific time from GMT
            If (a_dtPicker.MinDate > estDate) Then
                estDate = TimeZoneInfo.ConvertTimeBySystemTimeZoneId(Date.UtcNow, pacificZone) 'converts GMT to pacific time
            End If
        Catch ex As Exception
            errorHandler("getInternetTime " & ex.Message)
        End Try
    End Function

    'Error Handler Module =========
    Public Function errorHandler(ByVal ex As String)
        Dim msgStatus As Integer = 0 'Return Message Variable
        Me.Size = New Size(800, 600) 'resets form
        mainPic.Size = New Size(800, 600) 'resets form
        a_panel.Visible = True 'show panel
        a_info.DocumentText = "" 'clear explanation
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal

        a_Title.Text = "Checking Internet Connectivity! App might appear as Unresponsive, but Please Wait..!"
        mainPic.Image = My.Resources.Error_Load
        mainPic.SizeMode = PictureBoxSizeMode.StretchImage

        endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
        While (Date.Now < endTime) 'Loop Start
            Application.DoEvents()
        End While 'Loop End

        If isOnline() = 2 Then 'if no internet connection
            a_Title.Text = "App was unable to connect to Internet! App might have been blocked by Firewall!"
            endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
            While (Date.Now < endTime) 'Loop Start
                Application.DoEvents()
            End While 'Loop End

            a_Title.Text = "Please Wait..! Exiting APoD..!"
            endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
            While (Date.Now < endTime) 'Loop Start
                Application.DoEvents()
            End While 'Loop End
            Me.Close() 'Close Form
        ElseIf isOnline() = 1 Then 'if you are online but no website connection
            msgStatus = MsgBox("Agrrh! You are connected to Internet, but APoD website appears to be down! Click 'YES' to Restart and try from Mirror Site or 'NO' to Cancel.", vbYesNo + vbCritical + vbQuestion, "APoD Website Down!")
            If msgStatus = vbYes Then 'if yes, user wants to switch mirror and restart
                If My.Settings.webMirror = "http://apod.nasa.gov/apod/" Then 'change mirror site
                    My.Settings.webMirror = "http://www.star.ucl.ac.uk/~apod/apod/"
                Else
                    My.Settings.webMirror = "http://apod.nasa.gov/apod/"
                End If
                My.Settings.Save() 'Save of new mirror site
                Application.Restart() 'Restart Application
            Else 'if user choses, no or cancel
                a_Title.Text = "Please Wait..! Restarting APoD..!"
                endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
                While (Date.Now < endTime) 'Loop Start
                    Application.DoEvents()
                End While 'Loop End
                Application.Restart() 'Restart application
            End If
        Else 'if you are online, website connection yes but missing data
            msgStatus = MsgBox("Oops! Some unhandled error occured. Do you want to allow the app to send an Email containing the collected Exception?" & vbCrLf & "====================" & vbCrLf & ex & vbCrLf & "====================", vbYesNo + vbCritical + vbQuestion, "ERROR!")
            If msgStatus = vbYes Then 'if yes, opens send email Sub-Procedure
                sendEmail(ex)
            Else 'if no, exits app
                a_Title.Text = "Please Wait..! Exiting APoD..!"
                endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
                While (Date.Now < endTime) 'Loop Start
                    Application.DoEvents()
                End While 'Loop End
                Me.Close() 'close
            End If
        End If
        toggleButtons(True) 'show the buttons again
    End Function

    'Module for email sender =========
    Public Function sendEmail(ByVal body As String)
        Try
            Dim email As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage 'creates email MailMessage object
            email.From = New System.Net.Mail.MailAddress("apod.reports@mail.example") 'email from id
            email.To.Add("apod.reports@mail.example") 'email to id. add(s) here to allow multiple recepients
            email.Subject = "Unexpected Error! APoD - IxveMex " & version & " " & My.Computer.Name 'subject of the email
            'assign message to email body
            email.Body = "Exception: " & body & vbCrLf & "userEmailID: " & My.Settings.userEmailID & vbCrLf & "Date.Now: " & Date.Now & vbCrLf & picUrl & vbCrLf & "estDate: " & estDate & vbCrLf & "GMT(UTC) Time: " & Date.UtcNow & vbCrLf & My.Computer.Info.OSFullName & vbCrLf & My.Computer.Info.OSVersion

            Dim emailClient As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient("smtp.india.com") 'creates smtp client
            emailClient.Port = 587 'submission port, where the connection is encrypted with STARTTLS before signing in
            emailClient.Credentials = New System.Net.NetworkCredential("apod.reports@mail.example", "<SMTP_PASSWORD>") ' username/password authentication
            emailClient.EnableSsl = True 'encrypts the connection, so the credentials and the report are not sent in plain text
            emailClient.Send(email) 'send email
            a_Title.Text = "Thank you for support, I'll try to fix the problems in future release."

            endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
            While (Date.Now < endTime) 'Loop Start
                Application.DoEvents()
            End While 'Loop End

            a_Title.Text = "Please Wait..! Restarting APoD..!"
            endTime = DateAdd(DateInterval.Second, 3, Date.Now) 'Get Date 3 seconds later
            While (Date.Now < endTime) 'Loop Start
                Application.DoEvents()
            End While 'Loop End
            Application.Restart() 'Restart Application
        Catch ex As Exception
            errorHandler("sendEmail " & ex.Message)
        End Try
    End Function

    'Initializes Variables for loading new Data from Internet
    Public Function setPicUrl(ByVal sender As Object)
        Try
            loading = True 'Enter Loading State

            toggleButtons(False)

            If sendedBy <> "a_goDate" AndAlso sendedBy <> "a_amaze" Then 'if not "Go To Custom Date" or "AMAZE Me", dateCount is -1 for Previous and 1 for Next APoD
                picDate = DateAdd(DateInterval.Day, dateCount, picDate) 'notice how the date Is incremented
                a_dtPicker.Value = picDate 'set custom date in date picker
            End If
            'This is where, new pic url is generated from webMirror from Settings, e.g. http://www.star.ucl.ac.uk/~apod/apod/ap110215.html
            picUrl = My.Settings.webMirror & "ap" & Format(picDate, "yyMMdd") & ".html"
            loadWebsite() 'loading the page for extraction of Title, Image, Image Link, Higher resolution image Link if available, Explanation
        Catch ex As Exception
            errorHandler("setPicUrl " & ex.Message)
        End Try
    End Function

    'Internet checker Module =========
    Public Function isOnline() As Integer
        'Set Up to check for internet connection
        Dim requestWebMirror As New System.Uri(My.Settings.webMirror) 'Url Requested 1 to access
        Dim reqWebMirror As System.Net.WebRequest = System.Net.WebRequest.Create(requestWebMirror) 'Request object to query internet connection
        Dim resWebMirror As System.Net.WebResponse
        Try
            resWebMirror = reqWebMirror.GetResponse 'access the web mirror
            resWebMirror.Close()
            reqWebMirror = Nothing
            Return 0 'Connected to Internet & the APOD mirror is active for access
        Catch ex As Exception
            reqWebMirror = Nothing
            Dim requestGoogle As New System.Uri("http://google.com/") 'Url Requested 2 to access
            Dim reqGoogle As System.Net.WebRequest = System.Net.WebRequest.Create(requestGoogle) 'Request object to query internet connection
            Dim resGoogle As System.Net.WebResponse
            Try
                resGoogle = reqGoogle.GetResponse 'access google
                resGoogle.Close()
                reqGoogle = Nothing
                Return 1 'Connected to Internet but NOT to webMirror
            Catch exx As Exception
                reqGoogle = Nothing
                Return 2 'No Internet connection to google too, user is NOT Connected to Internet
            End Try
        End Try
    End Function

    'WEB ID STARTS FROM HERE ==========
    Public Function loadWebsite()
        Try
            wbrWebSite.Navigate(picUrl) 'Initiate picUrl, loads the page from the web into the WebBrowser Component
            While wbrWebSite.ReadyState <> WebBrowserReadyState.Complete 'Loop Start
                Application.DoEvents()
            End While 'Loop End
            doc = wbrWebSite.Document 'reads the document into HTML Document

            'ERROR CHECKER
            Dim checkID As String = "" 'querry string via IDS
            If doc IsNot Nothing Then 'if document loads, then lets check for Error (Error Id = whatToTry Meaning Pic Or Date Missing)
                For Each allH2 As HtmlElement In doc.GetElementsByTagName("h2")
                    checkID = allH2.GetAttribute("id") 'stores any possible id which might match the string from all available h2 tags
                    If InStr(checkID, "whatToTry") Then 'if checked id matches with Error
                        isError = True
                        Exit For
                    End If
                Next
            End If

            If isError Then
                errorHandler("loadWebsite>whatToTry ")
            Else
                getImgSrc()
            End If
        Catch ex As Exception 'if any exception (possiblity of internet disconnection or malformed query parameters)
            errorHandler("loadWebsite " & ex.Message)
        End Try
    End Function

    'Image setup
    Public Function getImgSrc()
        Try
            isVideo = False
            'Getting Image's Source Path
            If doc IsNot Nothing Then 'document access for getting image tag
                For Each all As HtmlElement In doc.GetElementsByTagName("img") 'finding Image
                    Dim alt As String = all.GetAttribute("alt") 'search only for explanation image tag
                    If InStr(alt, "See Explanation.") Then 'bingo
                        src = all.GetAttribute("src") 'stores path
                        Exit For
                    End If
                Next
                'Loop for higherResImageLink Search
                Dim isHresLink As Boolean = False
                For Each all As HtmlElement In doc.GetElementsByTagName("a") 'finding a links to search for higher Resolution Picture Link
                    highResPicLink = all.GetAttribute("href") 'stores path
                    If InStr(highResPicLink, "image/" & Format(picDate, "yyMM")) Then
                        isHresLink = True
                        Exit For
                    End If
                Next
                'Checking Ends

                If isHresLink = False Then highResPicLink = src 'if NOT available, then assign original picture link to high Resolution Link
            End If

            getTitle() 'getting the title

            If doc IsNot Nothing Then 'document access for getting iframe tag
                'youtube video player link
                For Each all As HtmlElement In doc.GetElementsByTagName("iframe") 'finding video frames
                    Dim iFrameSrc As String = all.GetAttribute("src")
                    If InStr(iFrameSrc, "youtube") Then 'bingo
                        isVideo = True 'sets true
                        a_Title.Text = iFrameSrc
                        loading = False
                        toggleButtons(True)
                        Exit For
                    End If
                Next
            End If

            'if task is not download or file is video, then don't load high resolution image or image
            If isVideo = False AndAlso (task <> "" OrElse fullscreen_mode) Then
                getHighResPic() 'gets higher resolution image for further action
            ElseIf isVideo = False Then
                getPic() 'gets low resolution or pic for further action
            End If

            'Translate Language Support ============
            If My.Settings.lang <> "en" Then
                title = translateText(title, My.Settings.lang)
                a_Title.Text = Trim(title) 'setting translated title, with space trimmed for display
                infoText = translateText(infoText, My.Settings.lang)
                a_info.DocumentText = Trim(infoText) 'setting translated explanation
                tip = translateText(tip, My.Settings.lang)
                tipFileName.SetToolTip(mainPic, Trim(tip) & vbCrLf & "Click Image, to toggle Options and Explanation.") 'Setting ToolTip for display or info
            End If

            loading = False 'disable loading
            isError = False 'EnableImageDown Or SavingOptions
            toggleButtons(True) 'enable buttons
        Catch ex As Exception
            errorHandler("getImgSrc " & ex.Message)
        End Try
    End Function

    'Translator ===============================
    Public Function translateText(ByVal origText As String, ByVal newLang As String) As String
        Dim translatedText As String = origText
        Try
            'navigating to google translate, in a browser of its own, so that wbrWebSite and doc keep the picture's page
            Dim translator As New WebBrowser
            translator.Navigate("http://translate.google.com/?sl=auto&tl=" & newLang & "&q=" & Uri.EscapeDataString(origText))
            While (translator.ReadyState <> WebBrowserReadyState.Complete) 'Loop Start
                Application.DoEvents()
            End While 'Loop End
            Dim translation As HtmlDocument = translator.Document 'reads the translation into HTML Document

            endTime = DateAdd(DateInterval.Second, 5, Date.Now) 'Get Date 5 seconds later
            While (Date.Now < endTime) 'Loop Start
                Application.DoEvents()
            End While 'Loop End

            'Translating
            If translation IsNot Nothing Then
                translatedText = translation.GetElementById("result_box").InnerText 'for only translated text
            End If
            translator.Dispose()
        Catch ex As Exception
            errorHandler("translateText " & ex.Message)
        End Try

        Return translatedText
    End Function

    'Getting title image =========
    Public Function getTitle()
        title = wbrWebSite.DocumentTitle 'Title = SiteName - ImageTitle (Get Portion after Minus "-" sign)

        Dim charIndex As Integer = InStr(title, "-") 'getting to minus sign
        title = Mid(title, charIndex + 1) 'extracting title only, skipping minus

        'For Saving Purpose, As ? / : * ? " < > | BACKSLASH are not Permitted characters, Also ' for HMTL Entity Breaking
        Dim pattern As String = "[\\\/:\*\?""'<>|]"
        Dim reg As New Text.RegularExpressions.Regex(pattern)
        title = reg.Replace(title, "")

        title = Trim(title) 'remove useless space
        a_Title.Text = title 'setting title for the image

        getInfo()
    End Function

    'Getting Title and Information =========
    Public Function getInfo()
        'Making all links of the explanation absolute, so that they work when displayed outside the site
        For Each allLinks As HtmlElement In doc.GetElementsByTagName("a") 'getting all links
            Dim cleanURL As String = allLinks.GetAttribute("href") 'return the href part, which is all links
            If (Not cleanURL.StartsWith("http://")) Then 'if not proper, then changing url to proper link
                cleanURL = My.Settings.webMirror & cleanURL
            End If
            allLinks.SetAttribute("href", cleanURL) 'Good URLs now...
        Next

        For Each allP As HtmlElement In doc.GetElementsByTagName("p") 'Getting Info, iterations Start, Also gets InnerText without html & quotes
            infoText = allP.GetAttribute("innerText") 'plain text without html formatting
            info = allP.GetAttribute("innerHTML") 'getting all other information in html format including links
            If InStr(info, "Explanation:") Then 'finding english version's explanation
                Exit For 'break
            End If
        Next
        info = Trim(info) 'removes useless spaces

        a_info.DocumentText = info 'display Following pic info

        setToolTip() 'calls for sets tooltip of image

    End Function

    'Setting tooltip =========
    Public Function setToolTip()
        For Each allCredits As HtmlElement In doc.GetElementsByTagName("center") 'getting all centers (new apod style, but fails in pre-2002 style)
            tip = allCredits.GetAttribute("innerText") 'Getting Tip for credit name to display on image hover
            If InStr(tip, "Credit") Then 'The correct tag
                Exit For
            End If
        Next
        tip = Trim(tip) 'make sure there are no useless white spaces in tootip
        tipFileName.SetToolTip(mainPic, tip & vbCrLf & "Click Image, to toggle Options and Explanation.") 'Setting ToolTip for display or info
    End Function

    'Download pic for internet
    Public Function getPic()
        Try
            a_pb.Value = 0 'resetting progress bar

            src = Trim(src) 'remove useless space
            If (Not src.ToLower().StartsWith("http://")) Then 'if not proper, then changing url to proper link
                src = "http://" & src 'getting a proper link for download
            End If
            Dim downloadImgLink As New System.Uri(src) 'getting image link from src
            Dim wcDownloadImg As New System.Net.WebClient() 'getting an image download object
            'Image Assignment ===========
            AddHandler wcDownloadImg.DownloadProgressChanged, AddressOf ProgressChanged 'checks for progress
            AddHandler wcDownloadImg.DownloadFileCompleted, AddressOf DownloadDataCompleted 'completion activity container
            wcDownloadImg.DownloadFileAsync(downloadImgLink, app_path & "\temp.jpg") 'Downloading in Low-Mid Resolution to Display right Away...
        Catch ex As Exception
            errorHandler("getPic " & ex.Message)
        End Try
    End Function

    'download high resolution image
    Public Function getHighResPic()
        Try
            a_pb.Value = 0 'resetting progress bar

            If (Not highResPicLink.ToLower().StartsWith("http://")) Then 'if not proper, then changing url to proper link
                highResPicLink = "http://" & highResPicLink 'getting a proper link for download
            End If
            Dim downloadImgLink As New System.Uri(highResPicLink) 'getting image link
            Dim wcDownloadImg As New System.Net.WebClient() 'getting an image download object
            toggleButtons(False) 'eliminate accidental clicking on buttons
            'download both fullscreen or just for displaying depending on task
            'Image Assignment ===========
            AddHandler wcDownloadImg.DownloadProgressChanged, AddressOf ProgressChanged 'checks for progress
            AddHandler wcDownloadImg.DownloadFileCompleted, AddressOf DownloadedHighResPic 'completion activity container
            If (task = "setWallpaper") Then
                wcDownloadImg.DownloadFileAsync(downloadImgLink, imgSavePath & "\APoDWall.jpg") 'Downloading for setting as desktop background only!
            ElseIf (task = "save") Then
                wcDownloadImg.DownloadFileAsync(downloadImgLink, imgSavePath & "\APoD - " & title & ".jpg") 'Downloading for saving
            Else
                wcDownloadImg.DownloadFileAsync(downloadImgLink, imgSavePath & "\" & title & ".jpg") 'Downloading for fullscreen display
            End If
        Catch ex As Exception
            errorHandler("getHighResPic " & ex.Message)
        End Try
    End Function

    'Downloading Completed
    Public Function DownloadedHighResPic()
        Try
            a_pb.Visible = False 'resetting progress bar

            If task = "setWallpaper" Then 'Called after Image got Downloaded inside Async Call
                setDesktopWallpaper(imgSavePath & "\APoDWall.jpg")
                task = "" 'clear task
            ElseIf task = "save" Then
                task = ""
            ElseIf fullscreen_mode Then
                Using tmp = File.OpenRead(imgSavePath & "\" & title & ".jpg")
                    highResPic = New Bitmap(System.Drawing.Image.FromStream(tmp)) 'a copy, as an image read from a stream needs the stream open
                End Using
                'clean former (temp) files
                If My.Computer.FileSystem.FileExists(imgSavePath & "\" & title & ".jpg") Then
                    My.Computer.FileSystem.DeleteFile(imgSavePath & "\" & title & ".jpg")
                End If

                Me.Location = New Point(0, 0) 'Place at the top left corner
                Me.Height = Screen.PrimaryScreen.Bounds.Height
                Me.Width = Screen.PrimaryScreen.Bounds.Width
                mainPic.Width = Screen.PrimaryScreen.Bounds.Width
                mainPic.Height = Screen.PrimaryScreen.Bounds.Height

                mainPic.SizeMode = PictureBoxSizeMode.Zoom 'Fit, maintaining the ratio
                mainPic.Image = highResPic 'setting the APOD image
                tipFileName.SetToolTip(mainPic, tip & vbCrLf & "Press 'Escape Key' to Exit FullScreen Mode") 'setting ToolTip for info and action
                Me.Opacity = 1.0 'make it opaque
                a_panel.Visible = False 'hide panel
                a_fullscreen.Enabled = False 'disable button until reset
                fullscreen_mode = True
            End If
        Catch ex As Exception
            errorHandler("DownloadedHighResPic " & ex.Message)
        End Try
    End Function

    'Set desktop wallpaper module
    Public Function setDesktopWallpaper(ByVal wallLoc As String)
        Try
            Dim wallp As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)

            If My.Settings.wallMode = "Tile" Then
                wallp.SetValue("WallpaperStyle", "0")
                wallp.SetValue("TileWallpaper", "1")
            ElseIf My.Settings.wallMode = "Center" Then
                wallp.SetValue("WallpaperStyle", "0")
                wallp.SetValue("TileWallpaper", "0")
            ElseIf My.Settings.wallMode = "Stretch" Then
                wallp.SetValue("WallpaperStyle", "2")
                wallp.SetValue("TileWallpaper", "0")
            ElseIf My.Settings.wallMode = "Fit" Then
                wallp.SetValue("WallpaperStyle", "6")
                wallp.SetValue("TileWallpaper", "0")
            ElseIf My.Settings.wallMode = "Fill" Then
                wallp.SetValue("WallpaperStyle", "10")
                wallp.SetValue("TileWallpaper", "0")
            End If

            wallp.Close()
            SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, wallLoc, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)

            'NOW FINALLY RESET AND SAVE THE NEXT WALLPAPER CHANGE TIME
            My.Settings.nextWallChange = DateAdd(DateInterval.Minute, My.Settings.wallTimeOut, Date.Now)
            My.Settings.Save()
        Catch ex As Exception
            errorHandler("setDesktopWallpaper " & ex.Message)
        End Try
    End Function

    'progress bar for pic download
    Public Sub ProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        If Me.Visible Then a_pb.Visible = True 'show the progress bar

        Dim bytesIn As Double
        Dim totalBytes As Double
        Dim percentage As Double

        bytesIn = e.BytesReceived
        totalBytes = e.TotalBytesToReceive
        percentage = bytesIn / totalBytes * 100

        a_pb.Value = CInt(Math.Truncate(percentage))
    End Sub

    'When everything stops downloading
    Public Function DownloadDataCompleted()
        Try
            a_pb.Visible = False 'hide the progress bar

            Using tmp = File.OpenRead(app_path & "\temp.jpg") 'Standby Stream Set
                pic = New Bitmap(System.Drawing.Image.FromStream(tmp)) 'Pic is Set, as a copy that does not need the stream
            End Using  'Closes Stream Properly
            pic = setImgSize(pic, My.Settings.formSize.Width, My.Settings.formSize.Height) 'scaling it according to the form size
            highResPic = pic 'setting high resolution image, as it remains same

            'clean former (temp) files
            My.Computer.FileSystem.DeleteFile(app_path & "\temp.jpg")

            'SET LOCATION OF WINDOW READY TO SHOW WITH FINAL FULLSIZE IMAGE
            Me.Location = My.Settings.formLoc

            'ALSO FIX THE SMALL IMAGE SIZE
            If pic.Height <= 245 Then 'TO FIX SMALL IMAGES
                mainPic.SizeMode = PictureBoxSizeMode.CenterImage 'No need to scale them, Simply draw them centered
                Me.Height = 345 'Adjust height of the form
                mainPic.Height = 345 'if smaller than 245, equal the design form surface size
            Else
                Me.Height = pic.Height
                mainPic.Height = pic.Height
                mainPic.SizeMode = PictureBoxSizeMode.Zoom 'Fit, maintaining the ratio
            End If
            If pic.Width <= 635 Then 'TO FIX SMALL IMAGES
                mainPic.SizeMode = PictureBoxSizeMode.CenterImage 'No need to scale them, Simply draw them centered
                Me.Width = 635 'Adjust width of the form
                mainPic.Width = 635 'if smaller than 635, equal the design form surface size
            Else
                Me.Width = pic.Width
                mainPic.Width = pic.Width
                mainPic.SizeMode = PictureBoxSizeMode.Zoom 'Fit, maintaining the ratio
            End If

            mainPic.Image = pic 'setting the APOD image

            If My.Settings.autoWallChange = True AndAlso My.Settings.nextWallChange < Date.Now Then
                task = "setWallpaper"
                getImgSrc() 'tries to retrieve image info to set wallpaper
            End If
        Catch ex As Exception
            errorHandler("DownloadDataCompleted " & ex.Message)
        End Try
    End Function

    'Set img size module
    Public Function setImgSize(ByVal OldImage As System.Drawing.Image, ByVal TargetWidth As Integer, ByVal TargetHeight As Integer) As System.Drawing.Image
        Dim nHeight As Integer = TargetHeight
        Dim nWidth As Integer = nHeight / OldImage.Height * OldImage.Width
        If nWidth > TargetWidth Then
            nWidth = TargetWidth
            nHeight = nWidth / OldImage.Width * OldImage.Height
        End If
        Return New Bitmap(OldImage, nWidth, nHeight)
    End Function

    'disables buttons when loading else activates all present ones
    Public Function toggleButtons(ByVal enable As Boolean)
        If enable Then
            If (a_dtPicker.MinDate <> picDate) Then 'if not start date
                a_Previous.Enabled = True 'enable previous button
            End If

            If (estDate <> picDate) Then 'if not latest
                a_next.Enabled = True 'enable next button
            End If

            a_dtPicker.Enabled = True 'enable date picker
            If (isError = False) Then 'if no error & all Resources Present
                a_savepanel.Enabled = True 'enable save buttons
            End If

            If (a_dtPicker.Value <> picDate) Then 'when different date is selected, Enable go button
                a_goDate.Enabled = True
            End If
        ElseIf (enable = False) Then
            a_Previous.Enabled = False
            a_next.Enabled = False
            a_dtPicker.Enabled = False
            a_savepanel.Enabled = False

            If (a_dtPicker.Value = picDate) Then 'when the same date is selected, disable go button
                a_goDate.Enabled = False
            End If
        End If
    End Function

    'Start of MINOR FUNCTION ==================
    'random date between StartDate and today
    Public Function RandomDate(ByVal StartDate As Date) As Date
        Dim daysBetween As Long = DateDiff(DateInterval.Day, StartDate, Date.Now) 'must be 8687, as on Feb 26 2011
        daysBetween = New Random(Date.Now.Millisecond).Next(0, daysBetween) 'random number of days
        Return DateAdd(DateInterval.Day, daysBetween, StartDate) 'Start date + Random N0.s OF Days...
    End Function

    Private Sub APoD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If (e.KeyCode = Keys.Escape) AndAlso a_fullscreen.Enabled = False Then 'Escape FullScreen by Pressing Escape Key
                If My.Computer.FileSystem.FileExists(imgSavePath & "\" & title & ".jpg") Then
                    My.Computer.FileSystem.DeleteFile(imgSavePath & "\" & title & ".jpg") 'Deleting only Case
                End If
                Application.Restart() 'Restart for Escape and reset data for loadup
            End If

            If e.KeyCode = Keys.Left Then
                If a_Previous.Enabled Then a_Previous_Click(a_Previous, e) 'previous button
            End If

            If e.KeyCode = Keys.Right Then
                If a_next.Enabled Then a_next_Click(a_next, e) 'next button
            End If
        Catch ex As Exception
            errorHandler("APoD_KeyDown " & ex.Message)
        End Try
    End Sub

    'Toggle the panel with options and explanation
    Private Sub mainPic_Click(sender As System.Object, e As System.EventArgs) Handles mainPic.Click
        If a_panel.Visible = False Then
            a_panel.Visible = True
        Else
            a_panel.Visible = False
        End If
    End Sub

    'TOGGLE set date button on and off in relation with custom date and apod image date
    Private Sub a_dtPicker_ValueChanged(sender As System.Object, e As System.EventArgs) Handles a_dtPicker.ValueChanged
        If a_dtPicker.Value <> picDate Then
            a_goDate.Enabled = True
        Else
            a_goDate.Enabled = False
        End If
    End Sub

    'Loading Application's UI Form with latest settings
    Private Sub APoD_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If My.Settings.formLoc.X <> 0 OrElse My.Settings.formLoc.Y <> 0 Then Me.Location = My.Settings.formLoc 'sets location of the form according user preferred position OR the center location on first start
        My.Settings.formLoc = Me.Location 'save state
        My.Settings.Save()

        a_donate.Visible = My.Settings.donateBox 'setting for donate help showcase
        Me.Size = My.Settings.formSize 'sets size of the form according user preferred size
        Me.TopMost = My.Settings.topmost 'sets topmost state of the app
        Me.ShowInTaskbar = My.Settings.showInTaskBar 'sets taskbar state
        Me.Visible = My.Settings.showInTaskBar 'set visible too
        Me.Opacity = My.Settings.formOpacity  'sets opacity for transparency effect
        a_panel.Visible = True 'turns on panel
        mainPic.Image = pic 'shows loading
        If My.Settings.isRegistered = False Then 'if not registered, then tell user to do so
            a_Title.Text = "Please Register, so that If you come across any errors/bugs, I can support you!"
        End If

        If isOnline() = 0 Then getInternetTime() 'Automatic Time Date Selection as get date from Internet
        estDate = estDate.Date 'only extract date from time
        picDate = estDate 'set the current picDate, same as estDate because that's the latest day
        If picDate = estDate Then a_next.Enabled = False
        a_dtPicker.MaxDate = estDate 'Set Max Date For Calendar
        a_dtPicker.Value = estDate 'Select the Current Day
        sendedBy = "apodLoad" 'Not to increment Dates, but act normaly

        'INITIALIZING WALLPAPER CHANGE WHEN APP STARTS ==
        If My.Settings.autoWallChange Then 'Sets interval for the app to change image as per user's selected settings
            wallTimer.Enabled = True 'enables autoChangeWallpaper
            wallTimer.Interval = CInt(My.Settings.wallTimeOut) * 60 * 1000 + 15000 'User Specified Time Interval in minutes X 60 seconds X 1000 miliseconds + 15 seconds delay to load app
        End If
        If My.Settings.autoWallChange AndAlso My.Settings.nextWallChange < Date.Now Then
            a_amaze_Click(sender, e) 'random image on app reload
        Else
            setPicUrl(a_next) 'get website and image
        End If
    End Sub

    'Shows the main form's navigation controls when the mouse enters the picture
    Private Sub mainPic_MouseEnter(sender As System.Object, e As System.EventArgs) Handles mainPic.MouseEnter
        a_head.Visible = True
        a_next.Visible = True
        a_Previous.Visible = True
    End Sub

    'Hides the navigation controls when the form loses focus, if the app is not loading
    Private Sub APoD_FocusLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If loading = False Then
            a_head.Visible = False
            a_next.Visible = False
            a_Previous.Visible = False
        End If
    End Sub

    'Mini form button's event controllers - Minimize, Exit...
    Private Sub a_minimize_Click(sender As System.Object, e As System.EventArgs) Handles a_minimize.Click
        If Me.ShowInTaskbar Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.Visible = False
        End If
    End Sub

    Private Sub a_close_Click(sender As System.Object, e As System.EventArgs) Handles a_close.Click
        Me.Close()
    End Sub

    'Movement of Form Logic and Code == 4Steps 1) Present Mouse 2)Prev Mouse 3)Prev Location 4)Current
    Private Sub a_move_Down(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles a_move.MouseDown
        If e.Button = MouseButtons.Left Then
            voldmx = MousePosition.X
            voldmy = MousePosition.Y
            voldfx = Me.Location.X
            voldfy = Me.Location.Y
            vMoveForm = True 'start moving
        End If
    End Sub

    Private Sub a_move_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles a_move.MouseMove
        Dim movemx As Integer 'moving now
        Dim movemy As Integer 'moving now

        If vMoveForm Then
            movemx = voldmx - MousePosition.X
            movemy = voldmy - MousePosition.Y
            Me.Location = New Point(voldfx - movemx, voldfy - movemy)
        End If
    End Sub

    Private Sub a_move_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles a_move.MouseUp
        vMoveForm = False 'stop moving
        My.Settings.formLoc = New Point(Me.Location.X, Me.Location.Y) 'save state
        My.Settings.Save()
    End Sub

    'Mini form buttons's ForeColorChange/Feedback
    Private Sub colorMouseEnter(sender As Object, e As System.EventArgs) Handles a_close.MouseEnter, a_minimize.MouseEnter, a_settings.MouseEnter, a_about.MouseEnter, a_move.MouseEnter, a_next.MouseEnter, a_Previous.MouseEnter, a_Title.MouseEnter, a_amaze.MouseEnter, a_wallpaper.MouseEnter, a_fullscreen.MouseEnter, a_save.MouseEnter, a_closeDonate.MouseEnter
        sender.ForeColor = Color.Lime 'changes color for visual feedback on MouseEnter
    End Sub

    Private Sub colorMouseLeave(sender As Object, e As System.EventArgs) Handles a_close.MouseLeave, a_minimize.MouseLeave, a_settings.MouseLeave, a_about.MouseLeave, a_move.MouseLeave, a_next.MouseLeave, a_Previous.MouseLeave, a_Title.MouseLeave, a_amaze.MouseLeave, a_wallpaper.MouseLeave, a_fullscreen.MouseLeave, a_save.MouseLeave, a_closeDonate.MouseLeave
        sender.ForeColor = Color.White 'Set a usable color . which is white
    End Sub

    'Previous button click, dating back one day
    Private Sub a_Previous_Click(sender As System.Object, e As System.EventArgs) Handles a_Previous.Click
        dateCount = -1
        sendedBy = "a_Previous"
        setPicUrl(a_Previous)
    End Sub

    'Next button click, dating forth one day
    Private Sub a_next_Click(sender As System.Object, e As System.EventArgs) Handles a_next.Click
        dateCount = 1
        sendedBy = "a_next"
        setPicUrl(a_next)
    End Sub

    'Job starts from getting image date from date picker to set custom date and trigger processing of that date
    Private Sub a_goDate_Click(sender As System.Object, e As System.EventArgs) Handles a_goDate.Click
        picDate = a_dtPicker.Value
        sendedBy = "a_goDate"
        setPicUrl(a_goDate)
    End Sub

    'Save current image
    Private Sub a_save_Click(sender As System.Object, e As System.EventArgs) Handles a_save.Click
        task = "save" 'set for image download
        getImgSrc() 'calls for save
    End Sub

    'FullScreen Mode
    Private Sub a_fullscreen_Click(sender As System.Object, e As System.EventArgs) Handles a_fullscreen.Click
        fullscreen_mode = True 'set to true, so image gets downloaded
        getImgSrc()
    End Sub

    '=============== MISCELLANEOUS or HELPER LIBRARY UTILITes==========

    Private Sub APoD_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        sysTray.Dispose()
    End Sub

    'Go to a random APOD date and image
    Private Sub a_amaze_Click(sender As System.Object, e As System.EventArgs) Handles a_amaze.Click
        picDate = RandomDate(#6/20/1995#) 'Random date since the first APOD
        a_dtPicker.Value = picDate
        sendedBy = "a_amaze"
        setPicUrl(a_amaze)
    End Sub

    Private Sub wallpaperStrip_Click(sender As System.Object, e As System.EventArgs) Handles TileToolStripMenuItem.Click, CenterToolStripMenuItem.Click, StretchToolStripMenuItem.Click, FitToolStripMenuItem.Click, FillToolStripMenuItem.Click
        'change desktop wallpaper mode
        My.Settings.wallMode = sender.Text
        My.Settings.Save()

        'setting a marker to download a high definition file and to set it as a desktop wallpaper
        task = "setWallpaper"

        getImgSrc() 'download or get image info from website to set as wallpaper
    End Sub

    Private Sub wallpaperStrip_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles wallpaperStrip.Opening
        If Environment.OSVersion.Version.Major >= 6 Then 'Vista and later
            FitToolStripMenuItem.Visible = True 'Supports for vista OS and later
            FillToolStripMenuItem.Visible = True 'Supports for vista OS and later
        Else
            FitToolStripMenuItem.Visible = False 'Not Supported for winXP OS
            FillToolStripMenuItem.Visible = False 'Not Supported for winXP OS
        End If
    End Sub

    Private Sub sysTray_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles sysTray.MouseDoubleClick
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub a_settings_Click(sender As System.Object, e As System.EventArgs) Handles a_settings.Click
        'Open the Settings form and let user configure his/her settings
        Settings.Show() 'Lets Go
    End Sub

    Private Sub a_about_Click(sender As System.Object, e As System.EventArgs) Handles a_about.Click
        About.Show()
    End Sub

    'AutoWallSetTimer
    Private Sub wallTimer_Tick(sender As System.Object, e As System.EventArgs) Handles wallTimer.Tick
        If My.Settings.autoWallChange = True AndAlso My.Settings.nextWallChange < Date.Now Then
            a_amaze_Click(sender, e) 'random image for the wallpaper
        End If
    End Sub

    'SystrayMenu Event Handlers Here
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub OpenAPoDToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenAPoDToolStripMenuItem.Click
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    'Close Donate Button
    Private Sub a_closeDonate_Click(sender As System.Object, e As System.EventArgs) Handles a_closeDonate.Click
        a_donate.Visible = False
        My.Settings.donateBox = a_donate.Visible
        My.Settings.Save()
    End Sub

    'COPY TEXT FOR DONATION LINKS
    Private Sub a_care2_Click(sender As System.Object, e As System.EventArgs) Handles a_care2.Click
        My.Computer.Clipboard.SetText("http://www.care2.com/click-to-donate/")
    End Sub

    Private Sub a_search_Click(sender As System.Object, e As System.EventArgs) Handles a_search.Click
        My.Computer.Clipboard.SetText("http://www.searchkindly.org/")
    End Sub

    'COPY PICTURE LINK TO CLIPBOARD
    Private Sub a_Title_Click(sender As System.Object, e As System.EventArgs) Handles a_Title.Click
        If isVideo Then
            My.Computer.Clipboard.SetText(Trim(a_Title.Text))
        Else
            My.Computer.Clipboard.SetText(picUrl)
        End If
    End Sub

    'Open the app's homepage in Internet Explorer
    Private Sub a_MainTitle_Click(sender As System.Object, e As System.EventArgs) Handles a_MainTitle.Click
        Dim launched As Boolean = False 'Flag for launch state
        Try
            Try 'First, default Program Files location
                Shell("C:\Program Files\Internet Explorer\iexplore.exe https://apod-home.example/", AppWinStyle.NormalFocus)
                launched = True
            Catch ex As Exception 'Failed default Launch
                launched = False
            End Try

            If launched = False Then 'Launch if not launched then another method
                Shell("C:\Program Files (x86)\Internet Explorer\iexplore.exe https://apod-home.example/", AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
