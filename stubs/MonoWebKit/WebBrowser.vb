' Stand-in for the browser engine that Mono's WebBrowser control loads when
' MONO_BROWSER_ENGINE=webkit: it renders nothing, it only reads the page it is sent to and
' answers the page's address and <title> as the control's document.
' Visual Basic can't declare the engine's CreateNewWindow event (its delegate returns a value),
' so the engine is a proxy that answers the calls of IWebBrowser, INavigation and IDocument.
Namespace Mono.WebKit

    ''' <summary>
    ''' What Mono creates by name; its attribute hands out the engine instead.
    ''' </summary>
    <Engine()> _
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)> _
    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New Engine().GetTransparentProxy()
        End Function
    End Class

    Public Class Engine
        Inherits RealProxy
        Implements System.Runtime.Remoting.IRemotingTypeInfo

        Private Handle As IntPtr
        Private PageUrl As String
        Private PageTitle As String
        Private ReadOnly Handlers As New Dictionary(Of String, [Delegate])

        Public Sub New()
            MyBase.New(GetType(IWebBrowser))
        End Sub

        ''' <summary>
        ''' Answers a call: Load keeps the handle, Go(url) reads the page and Reload shows it again,
        ''' Document and Navigation are this engine again, Title and Url are the page's, events are
        ''' kept to be raised. Every other member does nothing and answers Nothing (or its type's default).
        ''' </summary>
        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            ' Mono first sends the constructor call of the WebBrowser it was asked for.
            If TypeOf msg Is System.Runtime.Remoting.Activation.IConstructionCallMessage Then Return System.Runtime.Remoting.Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            Dim Request As IMethodCallMessage = msg
            Dim Method As System.Reflection.MethodInfo = Request.MethodBase
            Dim Result As Object = Nothing
            If Method.ReturnType.IsValueType AndAlso Method.ReturnType IsNot GetType(Void) Then Result = Activator.CreateInstance(Method.ReturnType)
            Dim Name As String = Request.MethodName
            Select Case Name
                Case "Load"
                    Handle = Request.Args(0)
                    Result = True
                Case "get_Document", "get_Navigation"
                    Result = GetTransparentProxy()
                Case "get_Title"
                    Result = PageTitle
                Case "get_Url"
                    Result = PageUrl
                Case "Go"
                    If Request.ArgCount = 1 AndAlso TypeOf Request.Args(0) Is String Then Go(Request.Args(0), True)
                Case "Reload"
                    ' Mono refreshes every browser when a modal dialog disables its form: the page
                    ' kept is shown again, as from a cache.
                    If PageUrl IsNot Nothing Then Go(PageUrl, False)
                Case Else
                    If Name.StartsWith("add_") Then Handlers(Name.Substring(4)) = [Delegate].Combine(Handler(Name.Substring(4)), Request.Args(0))
                    If Name.StartsWith("remove_") Then Handlers(Name.Substring(7)) = [Delegate].Remove(Handler(Name.Substring(7)), Request.Args(0))
            End Select
            Return New ReturnMessage(Result, Nothing, 0, Nothing, Request)
        End Function

        Private Function Handler(ByVal Name As String) As [Delegate]
            Dim Found As [Delegate] = Nothing
            Handlers.TryGetValue(Name, Found)
            Return Found
        End Function

        Private Sub Raise(ByVal Name As String, ByVal e As EventArgs)
            Handler(Name)?.DynamicInvoke(GetTransparentProxy(), e)
        End Sub

        ''' <summary>
        ''' Reads the page when asked to, keeping its address and title ("" when it can't be read or
        ''' has none), and tells the control that the page has started, committed and finished loading.
        ''' </summary>
        Private Sub Go(ByVal url As String, ByVal Read As Boolean)
            Raise("LoadStarted", New LoadStartedEventArgs(url, Nothing))
            If Read Then
                PageUrl = url
                PageTitle = ""
                Try
                    Dim Page As String = New System.Net.WebClient().DownloadString(url)
                    Dim Title As Match = Regex.Match(Page, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                    PageTitle = System.Net.WebUtility.HtmlDecode(Title.Groups(1).Value.Trim())
                Catch 'Not readable: no title
                End Try
            End If
            Raise("LoadCommited", New LoadCommitedEventArgs(url))
            Raise("LoadFinished", New LoadFinishedEventArgs(url))
            ' Mono's DocumentTitle stays "" until the control's Document has been read once; read it
            ' here, so the title is there as soon as the page has loaded, as on Windows.
            Dim Owner As System.Windows.Forms.WebBrowser = Control.FromHandle(Handle)
            Dim Loaded As Object = Owner?.Document
        End Sub

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements System.Runtime.Remoting.IRemotingTypeInfo.CanCastTo
            Return fromType Is GetType(INavigation) OrElse fromType Is GetType(IDocument)
        End Function

        Public Property TypeName As String Implements System.Runtime.Remoting.IRemotingTypeInfo.TypeName

    End Class

End Namespace
