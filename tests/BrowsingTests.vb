''' <summary>
''' Drives the web tabs of the main window as a user does, typing into the URL or search box and
''' pressing Enter or clicking a tab's buttons, against local HTML files that Page writes to the
''' temp folder. Each action runs on the UI thread, and Completed then polls until the tab's browser
''' and its URL box both show the expected address, after which titles and history buttons can be
''' checked.
''' </summary>
<Collection("App")>
Public Class BrowsingTests

    Friend Shared Function Page(ByVal name As String, ByVal title As String, Optional ByVal body As String = "") As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        IO.File.WriteAllText(file, "<html><head><title>" & title & "</title></head><body>" & body & "</body></html>")
        ' Returns the file URI in AbsoluteUri form, the form that Completed compares the browser's
        ' Url with.
        Return New Uri(file).AbsoluteUri
    End Function

    Friend Shared ReadOnly Property Current() As Integer
        Get
            Return UI(Function() Main.webTab.currentIndex())
        End Get
    End Property

    Friend Shared Sub Completed(ByVal current As Integer, ByVal url As String)
        ' The URL box shows the address escaped, so the expected text is made by unescaping it
        ' through Uri.ToString and escaping it again.
        WaitUI(Function() Main.webTab.WebBrowser(current).Url IsNot Nothing AndAlso Main.webTab.WebBrowser(current).Url.AbsoluteUri = url AndAlso
                   Main.webTab.TextUrl(current).Text = Uri.EscapeUriString(New Uri(url).ToString()))
    End Sub

    ''' <summary>
    ''' Types url into the current tab's URL box and presses Enter.
    ''' </summary>
    Friend Shared Sub Go(ByVal url As String)
        ' The tab index is read first and captured, because Current itself invokes onto the UI
        ' thread.
        Dim tab As Integer = Current
        UI(Sub()
               Main.webTab.TextUrl(tab).Text = url
               PressEnter(Main.webTab.TextUrl(tab))
           End Sub)
        Completed(tab, url)
    End Sub

    <Fact>
    Public Sub UrlBoxEnterLoadsThePageAndShowsItsTitleOnTheTab()
        Dim url As String = Page("enter.html", "A title of more than twenty characters")
        Go(url)
        ' A title over twenty characters is cut to its first twenty, "A title of more than", with
        ' ".." added.
        Assert.Equal("A title of more than..", UI(Function() Main.webTab.TabPage(Current).Text))
        Dim url2 As String = Page("short.html", "Short")
        Go(url2)
        Assert.Equal("Short", UI(Function() Main.webTab.TabPage(Current).Text))
        Assert.True(UI(Function() Main.webTab.ButtonBack(Current).Enabled))
        ' After two pages, Back is enabled and Forward is not.
        Assert.False(UI(Function() Main.webTab.ButtonForward(Current).Enabled))
    End Sub

    <Fact>
    Public Sub DownloadButtonLoadsTheUrlBoxAddress()
        Dim url As String = Page("dl.html", "DL")
        Dim tab As Integer = Current
        UI(Sub()
               Main.webTab.TextUrl(tab).Text = url
               ClickOn(Main.webTab.ButtonDL(tab))
           End Sub)
        Completed(tab, url)
        Assert.Equal("DL", UI(Function() Main.webTab.TabPage(tab).Text))
    End Sub

    <Fact>
    Public Sub BackForwardAndReloadButtonsMoveInTheHistory()
        Dim first As String = Page("first.html", "First")
        Dim second As String = Page("second.html", "Second")
        Go(first)
        Go(second)
        Dim tab As Integer = Current
        UI(Sub() ClickOn(Main.webTab.ButtonBack(tab)))
        Completed(tab, first)
        WaitUI(Function() Main.webTab.ButtonForward(tab).Enabled)
        UI(Sub() ClickOn(Main.webTab.ButtonForward(tab)))
        Completed(tab, second)
        WaitUI(Function() Not Main.webTab.ButtonForward(tab).Enabled)
        ' Rewriting the file behind the second page means only a real reload can show the title
        ' "Reloaded".
        File.WriteAllText(New Uri(second).LocalPath, "<html><head><title>Reloaded</title></head></html>")
        UI(Sub() ClickOn(Main.webTab.ButtonReload(tab)))
        WaitUI(Function() Main.webTab.TabPage(tab).Text = "Reloaded")
    End Sub

    <Fact>
    Public Sub AModalDialogLeavesThePagesAsTheyAre()
        Using server As New Loopback()
            Go(server.Address & "kept")
            UIBegin(Sub() Main.ToolStripMenuItemVersion.PerformClick())
            Dim dialog As FormVersion = Shown(Of FormVersion)()
            dialog.Invoke(Sub() dialog.Close())
            WaitUntil(Function() Not dialog.Visible)
            Go(server.Address & "after")
            ' A single request for /kept shows that opening and closing the version dialog did not
            ' make the tab load its page again.
            Assert.Equal(1, server.Requests.Where(Function(r) r(0) = "/kept").Count())
        End Using
    End Sub

    <Fact>
    Public Sub SearchBoxEnterAndSearchButtonNavigateToTheSearchAddress()
        Dim tab As Integer = Current
        ' The search address puts the escaped search text between fixed query parameters.
        Dim expected As String = "http://www.google.co.jp/search?hl=ja&ie=UTF-8&q=" & Uri.EscapeUriString("日本 語") & "&pws=0"
        UI(Sub()
               Main.webTab.TextSearch(tab).Text = "日本 語"
               PressEnter(Main.webTab.TextSearch(tab))
           End Sub)
        Completed(tab, New Uri(expected).AbsoluteUri)
        Go(Page("before-search.html", "Before"))
        ' After navigating elsewhere, the search button searches again for the text still in the
        ' search box.
        UI(Sub() ClickOn(Main.webTab.ButtonSearch(tab)))
        Completed(tab, New Uri(expected).AbsoluteUri)
    End Sub

End Class
