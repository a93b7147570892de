' Stand-in for Mono's page engine, loaded by Mono's WebBrowser control when MONO_BROWSER_ENGINE=webkit.
' It fetches pages, keeps the history, shows each page's title and text as plain text and answers its links.
' No layout, images or scripts. Visual Basic cannot declare IWebBrowser.CreateNewWindow (its delegate returns
' a value), so an Engine proxy answers IWebBrowser and INavigation for each new WebBrowser: it calls the
' member of the same name and parameters below, and the members without one do nothing and return Nothing.
<Engine>
Public Class WebBrowser
    Inherits ContextBoundObject

    Private view As System.Windows.Forms.Label
    Private client As WebClient
    Private ReadOnly history As New List(Of String)
    Private index As Integer = -1
    Private target As Integer
    Private loading As String
    Private page As HtmlDocument
    ''' <summary>The handlers that Mono's control adds to the engine's events, by event name.</summary>
    Friend ReadOnly Handlers As New Dictionary(Of String, [Delegate])

    Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
        view = New System.Windows.Forms.Label With {.Dock = System.Windows.Forms.DockStyle.Fill, .UseMnemonic = False}
        System.Windows.Forms.Control.FromHandle(handle).Controls.Add(view)
        Return True
    End Function

    Public ReadOnly Property Document As IDocument
        Get
            If page Is Nothing Then Return Nothing
            Return New Dom(GetType(IDocument), page.DocumentNode, history(index)).GetTransparentProxy()
        End Get
    End Property

    Public Sub Go(url As String)
        If url = "" Then Return
        If Not url.Contains(":/") AndAlso Not url.StartsWith("about:") Then url = "http://" & url
        Fetch(New Uri(url).AbsoluteUri, -1)
    End Sub

    Public Sub Home()
        Go(If(Environment.GetEnvironmentVariable("BROWSER_HOME"), "about:blank"))
    End Sub

    Public Function Back() As Boolean
        Return Move(index - 1)
    End Function

    Public Function Forward() As Boolean
        Return Move(index + 1)
    End Function

    Public Sub [Stop]()
        If client Is Nothing OrElse Not client.IsBusy Then Return
        client.CancelAsync()
        client = Nothing
        Reshow()
    End Sub

    ''' <summary>Loads the history entry toIndex; where there is none, the current page stays.</summary>
    Private Function Move(toIndex As Integer) As Boolean
        If toIndex < 0 OrElse toIndex >= history.Count Then Reshow() : Return False
        Fetch(history(toIndex), toIndex)
        Return True
    End Function

    ''' <summary>Mono's control drops its document before each call: report the current page again.</summary>
    Private Sub Reshow()
        If index >= 0 Then Raise("LoadFinished", New LoadFinishedEventArgs(history(index)))
    End Sub

    ''' <summary>Starts loading address; toIndex is its history entry, or -1 for a new page.</summary>
    Private Sub Fetch(address As String, toIndex As Integer)
        loading = address
        target = toIndex
        Raise("LoadStarted", New LoadStartedEventArgs(address, ""))
        client = New WebClient()
        AddHandler client.DownloadStringCompleted, AddressOf Fetched
        If address = "about:blank" Then Show("") Else client.DownloadStringAsync(New Uri(address))
    End Sub

    Private Sub Fetched(sender As Object, e As DownloadStringCompletedEventArgs)
        If sender IsNot client Then Return
        Show(If(e.Error Is Nothing, e.Result, "<p>" & WebUtility.HtmlEncode(e.Error.Message) & "</p>"))
    End Sub

    Private Sub Show(html As String)
        If target < 0 Then
            history.RemoveRange(index + 1, history.Count - index - 1)
            history.Add(loading)
            target = index + 1
        End If
        index = target
        page = New HtmlDocument With {.OptionEmptyCollection = True}
        page.LoadHtml(html)
        view.Text = HtmlEntity.DeEntitize(page.DocumentNode.InnerText)
        Raise("LoadCommited", New LoadCommitedEventArgs(loading))
        Raise("LoadFinished", New LoadFinishedEventArgs(loading))
    End Sub

    Private Sub Raise(name As String, e As EventArgs)
        Dim handler As [Delegate] = Nothing
        If Handlers.TryGetValue(name, handler) Then handler.DynamicInvoke(Me, e)
    End Sub
End Class

''' <summary>Makes each new WebBrowser an Engine proxy.</summary>
<AttributeUsage(AttributeTargets.Class)>
Friend Class EngineAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return New Engine(MyBase.CreateInstance(serverType)).GetTransparentProxy()
    End Function
End Class

''' <summary>Answers IWebBrowser and INavigation for a WebBrowser, which is its own INavigation.</summary>
Friend Class Engine
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private ReadOnly browser As WebBrowser

    Public Sub New(browser As WebBrowser)
        MyBase.New(GetType(WebBrowser))
        Me.browser = browser
    End Sub

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        If TypeOf msg Is IConstructionCallMessage Then
            GetType(WebBrowser).GetConstructor(Type.EmptyTypes).Invoke(browser, Nothing)
            Return EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
        End If
        Dim kall = CType(msg, IMethodCallMessage)
        Dim result As Object = Nothing
        If kall.MethodName = "get_Navigation" Then
            result = GetTransparentProxy()
        ElseIf kall.MethodName.StartsWith("add_") Then
            Dim name = kall.MethodName.Substring(4), known As [Delegate] = Nothing
            browser.Handlers.TryGetValue(name, known)
            browser.Handlers(name) = [Delegate].Combine(known, kall.GetArg(0))
        Else
            Dim method = GetType(WebBrowser).GetMethod(kall.MethodName, CType(kall.MethodSignature, Type()))
            If method IsNot Nothing Then result = method.Invoke(browser, kall.Args)
        End If
        Return New ReturnMessage(result, Nothing, 0, kall.LogicalCallContext, kall)
    End Function

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return fromType Is GetType(IWebBrowser) OrElse fromType Is GetType(INavigation)
    End Function
End Class

''' <summary>
''' Answers Mono's DOM interfaces (IDocument, IElementCollection, IElement) for a parsed page: only Links, Title,
''' Url, enumeration and GetAttribute are called; every other member returns Nothing.
''' </summary>
Friend Class Dom
    Inherits RealProxy

    Private ReadOnly value As Object
    Private ReadOnly url As String

    Public Sub New(type As Type, value As Object, url As String)
        MyBase.New(type)
        Me.value = value
        Me.url = url
    End Sub

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        Dim kall = CType(msg, IMethodCallMessage)
        Dim result As Object = Nothing
        Select Case kall.MethodName
            Case "get_Links"
                result = New Dom(GetType(IElementCollection), value.SelectNodes("//a[@href]|//area[@href]"), url).GetTransparentProxy()
            Case "get_Title"
                result = value.SelectSingleNode("//title")?.InnerText
            Case "get_Url"
                result = url
            Case "GetEnumerator"
                result = (From node As HtmlNode In CType(value, HtmlNodeCollection) Select New Dom(GetType(IElement), node, url).GetTransparentProxy()).GetEnumerator()
            Case "GetAttribute"
                result = CType(value, HtmlNode).Attributes(kall.GetArg(0))?.Value
        End Select
        Return New ReturnMessage(result, Nothing, 0, kall.LogicalCallContext, kall)
    End Function
End Class
