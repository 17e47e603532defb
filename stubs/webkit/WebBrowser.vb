' Stand-in for the browser engine ("mono-webkit") that Mono's WebBrowser control loads when
' MONO_BROWSER_ENGINE=webkit. It is no renderer: Navigation.Go fetches the page with WebClient,
' parses it with HtmlAgilityPack and raises LoadStarted, LoadCommited and LoadFinished, and the
' control shows the document's text in a read-only TextBox. Members the program does not reach
' are left empty.
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services

Namespace Mono.WebKit

    'Visual Basic cannot declare IWebBrowser's CreateNewWindow event, whose handler returns a
    'value, so the class that Mono creates is a proxy: its calls go to Engine's member of the same
    'name, and a member Engine lacks answers Nothing.
    <EngineProxy()> _
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)> _
    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return CType(New EngineProxy(serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    Public Class EngineProxy
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly target As New Engine()

        Public Sub New(ByVal serverType As Type)
            MyBase.New(serverType)
            target.Proxy = GetTransparentProxy()
        End Sub

        Public Overrides Function Invoke(ByVal message As IMessage) As IMessage
            Dim construction As IConstructionCallMessage = TryCast(message, IConstructionCallMessage)
            If construction IsNot Nothing Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(construction, CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim caller As IMethodCallMessage = CType(message, IMethodCallMessage)
            Dim called As MethodInfo = CType(caller.MethodBase, MethodInfo)
            Dim own As MethodInfo = GetType(Engine).GetMethod(called.Name, called.GetParameters().Select(Function(p) p.ParameterType).ToArray())
            Dim result As Object = Nothing
            If own IsNot Nothing Then
                result = own.Invoke(target, caller.Args)
            ElseIf called.ReturnType.IsValueType AndAlso called.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(called.ReturnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, caller.LogicalCallContext, caller)
        End Function

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(IWebBrowser) OrElse fromType Is GetType(INavigation)
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
    End Class

    Public Class Engine

        Private page As Document
        Private view As TextBox
        Friend Proxy As Object

        'The engine has an empty page at once, and shows its pages in the control it was given.
        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            Dim host As Control = Control.FromHandle(handle)
            If host IsNot Nothing Then
                view = New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
                host.Controls.Add(view)
            End If
            page = New Document("about:blank", "", view)
            Return True
        End Function

        Public Sub Go(ByVal url As String)
            Dim address As String = url
            Try
                address = New Uri(url).AbsoluteUri
            Catch ex As UriFormatException
            End Try
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(address, ""))
            page = New Document(address, Fetch(address), view)
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(address))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(address))
        End Sub

        'The page's text, also the body of an error answer; empty when there is no answer.
        Private Shared Function Fetch(ByVal address As String) As String
            Try
                Using client As New WebClient()
                    client.Encoding = Text.Encoding.UTF8
                    Return client.DownloadString(address)
                End Using
            Catch ex As WebException When ex.Response IsNot Nothing
                Using reader As New IO.StreamReader(ex.Response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            Catch ex As System.Exception
                Return ""
            End Try
        End Function

        Public ReadOnly Property Document() As IDocument
            Get
                Return page
            End Get
        End Property

        Public ReadOnly Property Navigation() As INavigation
            Get
                Return CType(Proxy, INavigation)
            End Get
        End Property

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler
    End Class
End Namespace
