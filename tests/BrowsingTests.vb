<Collection("App")>
Public Class BrowsingTests

    Private Shared Function Page(ByVal name As String, ByVal title As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        IO.File.WriteAllText(file, "<html><head><title>" & title & "</title></head><body>" & name & "</body></html>")
        Return New Uri(file).AbsoluteUri
    End Function

    Private Shared Sub Completed(ByVal current As Integer, ByVal url As String)
        WaitUI(Function() Main.webTab.WebBrowser(current).Url IsNot Nothing AndAlso Main.webTab.WebBrowser(current).Url.AbsoluteUri = url)
        WaitUI(Function() Main.webTab.TextUrl(current).Text = Uri.EscapeUriString(url))
    End Sub

    <Fact>
    Public Sub UrlBoxEnterLoadsThePageAndShowsItsTitleOnTheTab()
        Dim url As String = Page("enter.html", "A title of more than twenty characters")
        Dim current As Integer = UI(Function() Main.webTab.currentIndex())
        UI(Sub()
               Main.webTab.TextUrl(current).Text = url
               PressEnter(Main.webTab.TextUrl(current))
           End Sub)
        Completed(current, url)
        Assert.Equal("A title of more than..", UI(Function() Main.webTab.TabPage(current).Text))
    End Sub

End Class
