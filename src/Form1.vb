''' <summary>
''' A small web browser: an address combo box and buttons drive the WebBrowser control wWeb, and a
''' list shows the loaded page's link targets. Main runs the default My.Forms instance, whose
''' constructor builds the controls before any handler can fire. Pressing Enter in the box and
''' clicking Go both navigate to the typed text.
''' </summary>
Friend Class Form1

    <STAThread()> Public Shared Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

	Private Sub cboURL_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles cboURL.KeyDown
		' Only Enter navigates; other keys just edit the address text.
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
			wWeb.Navigate(cboURL.Text)
		End If
	End Sub

	Private Sub CmdGo_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdGo.Click
		wWeb.Navigate(cboURL.Text)
	End Sub

	Private Sub cmdBack_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdBack.Click
		wWeb.GoBack()
	End Sub

	Private Sub cmdForward_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdForward.Click
		wWeb.GoForward()
	End Sub

	Private Sub cmdHome_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdHome.Click
		wWeb.GoHome()
	End Sub

	Private Sub cmdStop_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdStop.Click
		wWeb.Stop()
	End Sub

    ''' <summary>
    ''' Lists the current page's link addresses, replacing what the list held before.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Typed as Object, so the GetAttribute call below is bound at run time.
        Dim l As Object
        ListBox1.Items.Clear()
        ' With no page loaded, this leaves the list empty rather than reading Links from Nothing.
        If wWeb.Document Is Nothing Then Exit Sub
        For Each l In wWeb.Document.Links
            ListBox1.Items.Add(l.GetAttribute("href"))
        Next
    End Sub
End Class
