''' <summary>
''' Drives the running main window through its browsing-tool menu items and checks the effects from
''' outside. It covers the URL list dialog and the file it saves, the user-agent dialog checked
''' against a Loopback server that records each request's agent, shortcut writing to the desktop,
''' and the HTML code help window with its element tree, code line and clipboard copy. Each test
''' opens a tool with a menu click and works the dialog's controls on that dialog's thread through
''' Invoke. It waits for a visible result before asserting. Tests that navigate read
''' BrowsingTests.Current first, so BrowsingTests.Completed can wait on that tab. The "App"
''' collection keeps these tests from running in parallel with the other classes that share the main
''' window.
''' </summary>
<Collection("App")>
Public Class BrowsingToolsTests

    <Fact>
    Public Sub UrlListIsEditedSavedTrimmedAndNavigatedFromTheMenu()
        Dim url As String = BrowsingTests.Page("list.html", "List")
        ' The ampersands in the query check that the address comes through both the saved file and
        ' the menu text unchanged.
        Dim withAmp As String = url & "?a=1&b=2"
        UIBegin(Sub() Main.ToolStripMenuItemURL.PerformClick())
        Dim dialog As FormUrl = Shown(Of FormUrl)()
        dialog.Invoke(Sub()
                          ' Surrounding spaces, two blank lines and a tab-only line are fed in, so
                          ' the save must trim each entry and drop the empty ones; the expected
                          ' file holds just the two URLs, each ending in CRLF.
                          dialog.TextBoxUrl.Text = "  " & withAmp & "  " & vbCrLf & vbCrLf & vbTab & "http://example.invalid/" & vbCrLf
                          dialog.ButtonOk.PerformClick()
                      End Sub)
        WaitUntil(Function() Not dialog.Visible)
        ' The list file is read as Shift_JIS, the encoding it is expected to be written in.
        Dim saved As String = File.ReadAllText(Path.Combine(DocDirectory, "urllist.txt"), Text.Encoding.GetEncoding("shift_jis"))
        Assert.Equal(withAmp & vbCrLf & "http://example.invalid/" & vbCrLf, saved)
        ' The select menu is rebuilt from the saved list; two items means no blank line became an
        ' entry.
        WaitUI(Function() Main.ToolStripMenuItemUrlSelect.DropDownItems.Count = 2)
        ' In a menu item's text a single & marks an access key, so the URL is expected with each &
        ' doubled, e.g. ?a=1&&b=2.
        Assert.Equal(withAmp.Replace("&", "&&"), UI(Function() Main.ToolStripMenuItemUrlSelect.DropDownItems(0).Text))
        ' The tab index is read before the click so Completed waits on the tab the menu item
        ' navigates.
        Dim tab As Integer = BrowsingTests.Current
        UI(Sub() Main.ToolStripMenuItemUrlSelect.DropDownItems(0).PerformClick())
        ' The expected address goes through Uri.AbsoluteUri so it compares in the form a Uri gives
        ' it.
        BrowsingTests.Completed(tab, New Uri(withAmp).AbsoluteUri)
    End Sub

    <Fact>
    Public Sub ChosenUserAgentIsSentAndAnEmptyChoiceRestoresTheDefault()
        ' The server records the User-Agent of every request it serves, so the header actually
        ' sent can be checked.
        Using server As New Loopback()
            UIBegin(Sub() Main.ToolStripMenuItemUserAgent.PerformClick())
            Dim dialog As FormUserAgent = Shown(Of FormUserAgent)()
            Dim first As String = Nothing, second As String = Nothing
            dialog.Invoke(Sub()
                              ' The first two agents are read before any row moves, so each swap
                              ' can be checked against them.
                              first = CStr(dialog.DataGridView1(1, 0).Value)
                              second = CStr(dialog.DataGridView1(1, 1).Value)
                              ' ↓ on row 0 swaps it with row 1, and ↑ on row 1 swaps them back,
                              ' which restores the original order.
                              ClickCell(dialog.DataGridView1, "↓", 0)
                              Assert.Equal(second, CStr(dialog.DataGridView1(1, 0).Value))
                              ClickCell(dialog.DataGridView1, "↑", 1)
                              Assert.Equal(first, CStr(dialog.DataGridView1(1, 0).Value))
                              ' ↑ on the blank new-entry row moves no entry into it.
                              Dim blank As Integer = dialog.DataGridView1.RowCount - 1
                              Dim last As String = CStr(dialog.DataGridView1(1, blank - 1).Value)
                              ClickCell(dialog.DataGridView1, "↑", blank)
                              Assert.Equal(last, CStr(dialog.DataGridView1(1, blank - 1).Value))
                              ' 選択 on row 1 copies that row's agent into the selection box; after
                              ' the two swaps, row 1 holds the original second agent again.
                              ClickCell(dialog.DataGridView1, "選択", 1)
                              Assert.Equal(second, dialog.TextUserAgentSelect.Text)
                              dialog.Close()
                          End Sub)
            WaitUntil(Function() Not dialog.Visible)
            ' A request made after the dialog closes must carry the selected agent.
            BrowsingTests.Go(server.Address & "chosen")
            Assert.Equal(second, server.AgentOf("/chosen"))

            ' The box is cleared on the hidden dialog's control; the next request must then carry
            ' the agent shown in TextOriginalUserAgent.
            UI(Sub() dialog.TextUserAgentSelect.Text = "")
            BrowsingTests.Go(server.Address & "default")
            Assert.Equal(UI(Function() dialog.TextOriginalUserAgent.Text), server.AgentOf("/default"))
            ' The marker check keeps a missing default agent from passing, which the equality
            ' above would let through if both sides were Nothing.
            Assert.Contains("MSIE", server.AgentOf("/default"))
        End Using
    End Sub

    <Fact>
    Public Sub ShortcutIsWrittenToTheDesktopFromThePageTitle()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' The page title holds characters that are invalid in file names, so the shortcut is named
        ' after the title with those characters removed; where ':', '/' and '?' are all invalid,
        ' the file is Abc.url.
        Dim url As String = BrowsingTests.Page("shortcut.html", "A:b/c?")
        BrowsingTests.Go(url)
        UI(Sub() Main.ToolStripMenuItemShortcut.PerformClick())
        Dim file As String = Path.Combine(desktop, String.Concat("A:b/c?".Where(Function(c) Not Path.GetInvalidFileNameChars().Contains(c))) & ".url")
        ' Line endings are brought to CRLF however the file was written: each LF becomes CRLF,
        ' then the CR CR LF that an original CRLF turns into is folded back to CRLF.
        Assert.Equal("[InternetShortcut]" & vbCrLf & "URL=" & url & vbCrLf, IO.File.ReadAllText(file).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))

        ' A new tab has no page, so the shortcut command must refuse with a message; the tab is
        ' closed afterwards so later tests see the same tabs.
        UI(Sub() Main.ToolStripMenuItemNewTab.PerformClick())
        UIBegin(Sub() Main.ToolStripMenuItemShortcut.PerformClick())
        Assert.Contains("ショートカットは作成できませんでした", AnswerMessage())
        UI(Sub() Main.ToolStripMenuItemTabClose.PerformClick())
    End Sub

    <Fact>
    Public Sub HtmlCodeHelpShowsTheSourceTreeAndWritesTheCodeLine()
        ' The page gives one element with a name, one with an id, an id that starts with a digit,
        ' and a paragraph in which the name r appears quoted and bare.
        Dim url As String = BrowsingTests.Page("form.html", "Form", "<form action=""x""><input name=""q""><input id=""go"" type=""submit""></form><p id=""3col"">a<b name=""r"">b<b name=r>c</p>")
        BrowsingTests.Go(url)
        UI(Sub() Main.ToolStripMenuItemHtml.PerformClick())
        Dim help As FormHtml = FindForm(Of FormHtml)()
        help.Invoke(Sub()
                        Assert.Contains("<input name=""q"">", help.RichTextHtmlOriginal.Text)
                        ' The tree is walked by fixed positions. Under the root, branch 0 leads by
                        ' name, branch 2 by id (go first, then 3col) and branch 1 by tag, as the
                        ' code lines produced from them show.
                        Dim byName As TreeNode = help.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                        Assert.Equal("q", byName.Nodes(0).Text)
                        Assert.Equal("go", help.TreeView1.Nodes(0).Nodes(2).Nodes(0).Text)
                        Assert.Equal(1, help.TreeView1.Nodes(0).Nodes(3).Nodes.Count)
                        help.TreeView1.SelectedNode = byName.Nodes(0).Nodes(0)
                        ' Selecting an element node writes the code line that reaches it, with (0)
                        ' picking the first element of that name.
                        Assert.StartsWith(".WebBrowser.Document.All.GetElementsByName(""q"")(0)", help.TextResult.Text)
                        Assert.True(help.ComboOption.Items.Count > 0)
                    End Sub)
        ' The clipboard button is started with BeginInvoke because it shows a message box, and the
        ' test answers that box from its own thread; the clipboard is then read on the form's
        ' thread, which is an STA thread as clipboard access needs.
        help.BeginInvoke(Sub() help.ButtonClipboard.PerformClick())
        Assert.Contains("GetElementsByName", AnswerMessage())
        Assert.StartsWith(".WebBrowser.Document.All.GetElementsByName(""q"")(0)", help.Invoke(Function() Clipboard.GetText()))
        ' An option picked with the mouse in the open drop-down, as a user picks it.
        Dim combo As Rectangle = help.Invoke(Function() help.ComboOption.RectangleToScreen(help.ComboOption.ClientRectangle))
        ' A click 5 pixels inside the right edge at mid-height hits the drop-down arrow.
        Xdotool("mousemove " & combo.Right - 5 & " " & combo.Top + combo.Height \ 2 & " click 1")
        WaitUntil(Function() help.Invoke(Function() help.ComboOption.DroppedDown))
        ' The second click lands ItemHeight*11\2 below the box, the middle of the sixth item if
        ' the list opens right under the box; an ItemHeight of 15 gives 165\2 = 82 pixels.
        Xdotool("mousemove " & combo.Left + 20 & " " & combo.Bottom + help.Invoke(Function() help.ComboOption.ItemHeight) * 11 \ 2 & " click 1")
        ' The option chosen appends an InvokeMember click call to the code line, which is waited
        ' for because the pick arrives through real mouse input.
        WaitUntil(Function() help.Invoke(Function() help.TextResult.Text).EndsWith(".InvokeMember(""click"")"))
        help.Invoke(Sub()
                        ' A quoted and a bare match in one stretch both stay in the text, the
                        ' second one marked.
                        help.TreeView1.SelectedNode = help.TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes(1).Nodes(1)
                        Assert.Contains("a<b name=""r"">b<b name=r>c", help.RichTextHtml.Text)
                        Assert.Equal("name=r>c", help.RichTextHtml.Text.Substring(help.RichTextHtml.SelectionStart, 8))
                        ' The id 3col starts with a digit and still gets GetElementById with the
                        ' id as written.
                        help.TreeView1.SelectedNode = help.TreeView1.Nodes(0).Nodes(2).Nodes(1)
                        Assert.Equal(".WebBrowser.Document.GetElementById(""3col"")", help.TextResult.Text)
                        ' The tag branch yields a GetElementsByTagName line; only its start is
                        ' fixed here.
                        help.TreeView1.SelectedNode = help.TreeView1.Nodes(0).Nodes(1).Nodes(0)
                        Assert.StartsWith(".WebBrowser.Document.GetElementsByTagName(", help.TextResult.Text)
                        help.Close()
                    End Sub)
    End Sub

End Class
