' Test helpers: every test body runs on one STA thread that lives for the whole run, as the
' program's forms and their message loop need one thread.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

Friend Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)()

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
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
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

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function
End Module
