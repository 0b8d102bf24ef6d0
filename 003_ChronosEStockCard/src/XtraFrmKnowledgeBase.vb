' Shows an edition-specific getting-started web page in an embedded browser: the package setting
' picks the page when the form loads, and once the page finishes loading its layout is reshaped so
' only the main content remains.
Partial Public Class XtraFrmKnowledgeBase
    Private Sub XtraFrmKnowledgeBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A setting that matches none of the four editions leaves the browser without a URL, so no
        ' page loads.
        Select Case My.Settings.package_module
            Case "Expert"
                Me.WebBrowser.Url = New Uri("http://www.vendor-help.example/home/getting-started-expert")
            Case "Ultimate"
                Me.WebBrowser.Url = New Uri("http://www.vendor-help.example/home/getting-started-ultimate")
            Case "Standard"
                Me.WebBrowser.Url = New Uri("http://www.vendor-help.example/home/getting-started-standard")
            Case "Enterprise"
                Me.WebBrowser.Url = New Uri("http://www.vendor-help.example/home/getting-started-enterprise")
        End Select
    End Sub

    Private Sub WebBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser.DocumentCompleted
        ' Hides the left column and pulls the content blocks flush left, so the remaining content
        ' fills the browser width.
        Me.WebBrowser.Document.GetElementById("box2col_left").Style = "Display:none"
        Me.WebBrowser.Document.GetElementById("box2col_right").Style = "Margin-left:0px"
        ' Setting OuterHtml to an empty string removes the element itself from the page rather
        ' than just hiding it.
        Me.WebBrowser.Document.GetElementById("te-page-introtext").OuterHtml = ""
        Me.WebBrowser.Document.GetElementById("shadowbox2").Style = "Margin-left:0px"
        Me.WebBrowser.Document.GetElementById("box2col_right").OuterHtml = ""
        Me.WebBrowser.Document.GetElementById("contentarea").Style = "Margin-left:0px"
    End Sub
End Class
