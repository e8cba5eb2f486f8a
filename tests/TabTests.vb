''' <summary>
''' Checks that TabControl1's pages and webTab's slots stay in step as tabs are added, duplicated,
''' stepped through and closed, with "+" always last; AssertSlotsMatchPages is run after each
''' change. The first test drives the menu items and the close button, and the second drives a
''' TabBrowser on its own to show that values kept per tab follow that tab.
''' </summary>
<Collection("App")>
Public Class TabTests

    Private Shared ReadOnly Property Count() As Integer
        Get
            Return UI(Function() Main.TabControl1.TabCount)
        End Get
    End Property

    Private Shared ReadOnly Property Selected() As Integer
        Get
            Return UI(Function() Main.TabControl1.SelectedIndex)
        End Get
    End Property

    ''' <summary>
    ''' Every slot in use holds its page's index, and "+" is the last page.
    ''' </summary>
    Private Shared Sub AssertSlotsMatchPages()
        UI(Sub()
               For i As Integer = 0 To Main.webTab.Length() - 1
                   ' A slot holding -1 is unused and is skipped.
                   If Main.webTab(i) <> -1 Then Assert.Equal(Main.webTab(i), Main.TabControl1.TabPages.IndexOf(Main.webTab.TabPage(i)))
               Next
               Assert.Equal("+", Main.TabControl1.TabPages(Main.TabControl1.TabCount - 1).Text)
               ' webTab counts only web pages, one fewer than TabControl1 because of "+".
               Assert.Equal(Main.TabControl1.TabCount - 1, Main.webTab.TabCount)
           End Sub)
    End Sub

    <Fact>
    Public Sub NewPlusDuplicateNextPreviousAndCloseKeepTheTabsInStep()
        Dim url As String = BrowsingTests.Page("tabs.html", "Tabs")
        BrowsingTests.Go(url)
        Dim n As Integer = Count
        UI(Sub() Main.ToolStripMenuItemNewTab.PerformClick())
        Assert.Equal(n + 1, Count)
        ' The new page goes just before "+": with n = 2, pages become page, new, "+", and index 1
        ' is selected.
        Assert.Equal(n - 1, Selected)
        ' The new page's search box and browser lie inside the page.
        UI(Sub()
               Dim tab As Integer = Main.webTab.currentIndex()
               Assert.True(Main.webTab.TabPage(tab).ClientRectangle.Contains(Main.webTab.TextSearch(tab).Bounds))
               Assert.True(Main.webTab.TabPage(tab).ClientRectangle.Contains(Main.webTab.WebBrowser(tab).Bounds))
           End Sub)
        ' Selecting "+" itself adds a page, so the count rises again and the new page at n is
        ' selected.
        UI(Sub() Main.TabControl1.SelectedIndex = Main.TabControl1.TabCount - 1)
        Assert.Equal(n + 2, Count)
        Assert.Equal(n, Selected)
        AssertSlotsMatchPages()

        UI(Sub() Main.TabControl1.SelectedIndex = 0)
        UI(Sub() Main.ToolStripMenuItemTabDuplicate.PerformClick())
        Assert.Equal(n + 3, Count)
        ' The duplicate must load the same URL as the page it copies.
        BrowsingTests.Completed(BrowsingTests.Current, New Uri(url).AbsoluteUri)

        UI(Sub() Main.ToolStripMenuItemTabNext.PerformClick())
        ' Next ends at 0 and Previous from 0 goes to Count - 2, the last web page, so both skip
        ' "+".
        Assert.Equal(0, Selected)
        UI(Sub() Main.ToolStripMenuItemTabPrev.PerformClick())
        Assert.Equal(Count - 2, Selected)

        UI(Sub() Main.TabControl1.SelectedIndex = 1)
        UI(Sub() Main.ToolStripMenuItemTabClose.PerformClick())
        Assert.Equal(n + 2, Count)
        Assert.Equal(1, Selected)
        AssertSlotsMatchPages()
        ' currentIndexEquals gives the webTab slot for a page index, needed to reach that page's
        ' exit button.
        Dim last As Integer = UI(Function() Main.webTab.currentIndexEquals(Main.TabControl1.TabCount - 2))
        UI(Sub() Main.TabControl1.SelectedIndex = Main.TabControl1.TabCount - 2)
        UI(Sub() ClickOn(Main.webTab.ButtonExit(last)))
        Assert.Equal(n + 1, Count)
        Assert.Equal(Count - 2, Selected)
        AssertSlotsMatchPages()

        ' Closing stops at one page plus "+"; the extra close on the last page must leave both in
        ' place.
        While Count > 2
            UI(Sub() Main.ToolStripMenuItemTabClose.PerformClick())
        End While
        UI(Sub() Main.ToolStripMenuItemTabClose.PerformClick())
        Assert.Equal(2, Count)
        Assert.Equal(0, Selected)
        AssertSlotsMatchPages()
        Assert.True(UI(Function() Main.setRectangle()))
    End Sub

    <Fact>
    Public Sub TabBrowserAddsMovesClosesAndKeepsValuesPerTab()
        UI(Sub()
               ' Values set with the indexer and StrageString belong to the current tab: a new tab
               ' starts at 0 and Nothing, TabNext brings back 11 and "first", an unset key reads
               ' 0, and closing tab 0 leaves the added tab with its 22.
               Dim tb As New TabBrowser
               Dim before As Integer = tb.TabCount
               tb(3) = 11
               tb.StrageString(3) = "first"
               tb.TabAdd()
               Assert.Equal(before + 1, tb.TabCount)
               Assert.Equal(0, tb(3))
               Assert.Null(tb.StrageString(3))
               tb(3) = 22
               tb.TabNext()
               Assert.Equal(0, Main.TabControl1.SelectedIndex)
               Assert.Equal(11, tb(3))
               Assert.Equal("first", tb.StrageString(3))
               Assert.Equal(0, tb(99))
               tb.TabClose()
               Assert.Equal(before, tb.TabCount)
               Assert.Equal(22, tb(3))
           End Sub)
    End Sub

End Class
