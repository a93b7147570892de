<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>Each job through Form1 as Main shows it, with the page engine stand-in and pages served on 127.0.0.1.</summary>
Public Class Form1Tests
    Implements IDisposable

    Private Const Site = "http://127.0.0.1:18765/"
    Private Shared ReadOnly Pages As New Dictionary(Of String, String) From {
        {"/a.html", "<title>A</title><a href=""b.html"">B</a><a name=""top"">no href</a><map><area href=""/map.html""></map><a href=""c.html?x=1&amp;y=2"">C</a>"},
        {"/b.html", "<title>B</title><a href=""a.html"">A</a>"},
        {"/slow.html", "<title>Slow</title>"}}
    Private ReadOnly form As Form1

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Dim listener As New HttpListener()
        listener.Prefixes.Add(Site)
        listener.Start()
        ' The accept loop runs on a background thread so it never keeps the test process alive,
        ' and each request goes to the pool so the two-second page does not hold up others.
        Call New Thread(
            Sub()
                Do
                    Dim context = listener.GetContext()
                    ThreadPool.QueueUserWorkItem(Sub() Answer(context))
                Loop
            End Sub) With {.IsBackground = True}.Start()
    End Sub

    Private Shared Sub Answer(context As HttpListenerContext)
        Dim path = context.Request.Url.AbsolutePath
        If path = "/slow.html" Then Thread.Sleep(2000)
        Dim body = Text.Encoding.UTF8.GetBytes(Pages(path))
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    Public Sub New()
        ' Form1 comes from the My.Forms default instance; Dispose clears it so each test's
        ' constructor gets a new form with an empty history.
        form = Global.WebBrowser.My.MyProject.Forms.Form1
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.WebBrowser.My.MyProject.Forms.Form1 = Nothing
    End Sub

    ''' <summary>Pumps the form's messages until the page view has loaded, or for at most the given seconds.</summary>
    Private Sub Pump(Optional seconds As Integer = 10, Optional untilLoaded As Boolean = True)
        ' The download completes asynchronously, so messages must be pumped for its load events to
        ' reach the control and for ReadyState to become Complete.
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop Until (untilLoaded AndAlso form.wWeb.ReadyState = WebBrowserReadyState.Complete) OrElse DateTime.Now > limit
    End Sub

    Private Sub Visit(page As String)
        form.cboURL.Text = Site & page
        form.CmdGo.PerformClick()
        Pump()
    End Sub

    Private Function Listed() As String()
        form.Button1.PerformClick()
        Return form.ListBox1.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub StartOpensTheWindow()
        Application.DoEvents()
        Assert.True(form.Visible)
        Assert.Equal("Web Browser Control Tutorial", form.Text)
    End Sub

    <Fact>
    Public Sub EnterInTheAddressBoxLoadsThePage()
        form.cboURL.Text = "127.0.0.1:18765/a.html"
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(form.cboURL, {New KeyEventArgs(Keys.Enter)})
        Pump()
        Assert.Equal(Site & "a.html", form.wWeb.Url.AbsoluteUri)
        Assert.Equal("A", form.wWeb.Document.Title)
    End Sub

    <Fact>
    Public Sub GoLoadsThePage()
        Visit("b.html")
        Assert.Equal("B", form.wWeb.Document.Title)
    End Sub

    <Fact>
    Public Sub BackAndForwardMoveThroughTheHistory()
        Visit("a.html")
        Visit("b.html")
        form.cmdBack.PerformClick()
        Pump()
        Assert.Equal("A", form.wWeb.Document.Title)
        form.cmdForward.PerformClick()
        Pump()
        Assert.Equal("B", form.wWeb.Document.Title)
        ' There is no later entry, so Move returns False and re-reports B; Listed then shows B's
        ' one link.
        form.cmdForward.PerformClick()
        Pump()
        Assert.Equal({"a.html"}, Listed())
    End Sub

    <Fact>
    Public Sub HomeLoadsTheHomePageSetting()
        Environment.SetEnvironmentVariable("BROWSER_HOME", Site & "b.html")
        form.cmdHome.PerformClick()
        Pump()
        Assert.Equal("B", form.wWeb.Document.Title)
    End Sub

    <Fact>
    Public Sub StopKeepsThePreviousPage()
        Visit("a.html")
        form.cboURL.Text = Site & "slow.html"
        form.CmdGo.PerformClick()
        ' Stop clears the client, so the late reply to slow.html is ignored in Fetched; the
        ' three-second pump outlasts its two-second delay.
        form.cmdStop.PerformClick()
        Pump(3, untilLoaded:=False)
        Assert.Equal("A", form.wWeb.Document.Title)
    End Sub

    <Fact>
    Public Sub Button1ListsTheHrefsAsWrittenInPageOrder()
        Visit("a.html")
        ' The name-only anchor lacks href and is skipped, area is included in document order, and
        ' "&amp;" stays because the attribute value is not de-entitized.
        Assert.Equal({"b.html", "/map.html", "c.html?x=1&amp;y=2"}, Listed())
    End Sub

    <Fact>
    Public Sub Button1ListsOnlyTheCurrentPage()
        ' Before any page loads, Document is Nothing and the list stays empty.
        Assert.Empty(Listed())
        Visit("a.html")
        Listed()
        Visit("b.html")
        Listed()
        Assert.Equal({"a.html"}, Listed())
    End Sub

    <Fact>
    Public Sub AnAddressThatCannotBeFetchedListsNoLinks()
        ' No page is served at this address, so the engine shows only the error message in a
        ' paragraph, which has no links.
        form.cboURL.Text = "http://127.0.0.1:9/"
        form.CmdGo.PerformClick()
        Pump()
        Assert.Empty(Listed())
        Assert.True(form.Visible)
    End Sub
End Class
