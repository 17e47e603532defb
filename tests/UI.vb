' Test helpers: every test body runs on one STA thread that lives for the whole run, as the
' program's forms and their message loop need one thread.
Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

Friend Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)()
    Friend answering As Boolean

    Sub New()
        'Application.Restart starts this command line again: that copy must not run the tests.
        If Environment.GetEnvironmentVariable("APOD_TESTS_RESTARTED") = "1" Then Environment.Exit(0)
        Environment.SetEnvironmentVariable("APOD_TESTS_RESTARTED", "1")
        Dim loop_ As New Thread(Sub()
                                    For Each item As Action In work.GetConsumingEnumerable()
                                        item()
                                    Next
                                End Sub)
        loop_.SetApartmentState(ApartmentState.STA)
        loop_.IsBackground = True
        loop_.Start()
    End Sub

    Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Dim unexpected As String = Nothing
                     Dim watchdog As New Windows.Forms.Timer With {.Interval = 5000}
                     AddHandler watchdog.Tick, Sub()
                                                   Dim box As Form = MessageBox()
                                                   If box Is Nothing OrElse answering Then Exit Sub
                                                   unexpected = box.Text & ": " & CStr(Field(box, "msgbox_text"))
                                                   box.DialogResult = DialogResult.No
                                               End Sub
                     watchdog.Start()
                     Try
                         body()
                         If unexpected IsNot Nothing Then Throw New Exception("unexpected message box " & unexpected)
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         watchdog.Dispose()
                         For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                             open.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("the test body did not end")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    'Lets the form's messages and downloads run until the condition holds.
    Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > deadline Then Throw New TimeoutException("waited " & seconds & " s in vain")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    'Raises a control's event as the user's action would, through its protected On... method.
    Sub Raise(ByVal target As Object, ByVal eventName As String, Optional ByVal e As EventArgs = Nothing)
        Dim method As MethodInfo = target.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        method.Invoke(target, New Object() {If(e, EventArgs.Empty)})
    End Sub

    'Mono's message box is a form of its own.
    Function MessageBox() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
    End Function

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function
End Module

'The program's own forms and settings, as the program joins them, and what the jobs need.
Friend Module Program
    Public ReadOnly English As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
    Public ReadOnly Pictures As String = FileIO.SpecialDirectories.MyPictures

    Function Settings() As Global.APoD.My.MySettings
        Return Global.APoD.My.MySettings.Default
    End Function

    Function Forms() As Global.APoD.My.MyProject.MyForms
        Return Global.APoD.My.MyProject.Forms
    End Function

    Function PacificToday() As Date
        Return TimeZoneInfo.ConvertTimeBySystemTimeZoneId(Date.UtcNow, "America/Los_Angeles").Date
    End Function

    'Gives the settings their defaults, as on a first start.
    Sub Fresh()
        Net.WebRequest.DefaultWebProxy = Nothing
        Settings().Reset()
    End Sub

    'The main form, as the program's start makes it.
    Function Launch() As Global.APoD.APoD
        GetType(Global.APoD.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(New Global.APoD.My.MyApplication(), Nothing)
        Return Forms().APoD
    End Function

    'Shows the main form as the program does and waits for today's page; on a video day it goes
    'back one day, so that a picture is shown.
    Function Start() As Global.APoD.APoD
        Dim main As Global.APoD.APoD = Launch()
        Shows(main, AddressOf main.Show, PacificToday())
        If PacificToday().Day = 1 Then Shows(main, Sub() Raise(main.a_Previous, "Click"), PacificToday().AddDays(-1))
        Return main
    End Function

    'Does the action and checks that the form then shows the day: the picture loaded and its
    'title, or on a video day the video's address.
    Function Shows(ByVal main As Global.APoD.APoD, ByVal action As Action, Optional ByVal day As Date = Nothing) As Date
        Dim before As Image = main.mainPic.Image
        action()
        If day = Nothing Then day = main.a_dtPicker.Value.Date
        Assert.Equal(day, main.a_dtPicker.Value.Date)
        If day.Day = 1 Then
            Assert.Equal("https://www.youtube.com/embed/ap" & day.ToString("yyMMdd") & "?rel=0", main.a_Title.Text)
        Else
            WaitFor(Function() main.mainPic.Image IsNot before AndAlso main.mainPic.Image.Width > 16)
            Assert.Equal("Sky of " & day.ToString("MMMM d, yyyy", English), main.a_Title.Text)
        End If
        Return day
    End Function

    'Clicks Save and checks that the larger picture is saved in Pictures under the title.
    Sub SavesTheLargerPicture(ByVal main As Global.APoD.APoD, ByVal title As String)
        Dim saved As String = Path.Combine(Pictures, "APoD - " & title & ".jpg")
        File.Delete(saved)
        Raise(main.a_save, "Click")
        WaitFor(Function() CStr(Field(main, "task")) = "")
        Using picture As Image = Image.FromFile(saved)
            Assert.Equal(1440, picture.Width)
        End Using
    End Sub

    'Answers the next message box with the button and gives back its caption and text.
    Function Answer(ByVal button As DialogResult, ByVal action As Action) As String
        Dim caption As String = Nothing
        Dim watch As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim box As Form = MessageBox()
                                   If box IsNot Nothing AndAlso caption Is Nothing Then
                                       caption = box.Text & ": " & CStr(Field(box, "msgbox_text"))
                                       box.DialogResult = button
                                   End If
                               End Sub
        watch.Start()
        answering = True
        Try
            action()
        Finally
            answering = False
            watch.Dispose()
        End Try
        Return caption
    End Function
End Module
