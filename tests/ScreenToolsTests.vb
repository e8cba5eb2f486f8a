''' <summary>
''' Checks the screen tools of the running main window. These are the string panel window and
''' toolbar that type snippets into the URL box, and the capture toolbar with its guide frame,
''' capture and save. They also include the browser rectangle that screen positions are measured
''' from, the survey window that reads the colour and position under the cursor, and the
''' image-to-colour-array converter. PlaceMainWindow fixes the main window at a known spot so
''' offsets and mouse positions land where the tests expect, and UncoverUrlBox also hides other
''' windows lying over it. Results are read back from the forms, from Main.initial, from saved files
''' and from message boxes the test answers.
''' </summary>
<Collection("App")>
Public Class ScreenToolsTests

    ''' <summary>
    ''' Puts the main window where it lies wholly on the screen.
    ''' </summary>
    Private Shared Sub PlaceMainWindow()
        UI(Sub()
               Main.WindowState = FormWindowState.Normal
               ' At 420,380 with size 800×500, the window spans x 420 to 1220 and y 380 to 880.
               Main.Location = New Point(420, 380)
               Main.Size = New Size(800, 500)
           End Sub)
    End Sub

    ''' <summary>
    ''' Places the main window, empties the current URL box and hides the program's other windows
    ''' that lie over the main window, so that the point an offset names falls on the URL box.
    ''' </summary>
    Private Shared Sub UncoverUrlBox(ByVal keep As Form)
        PlaceMainWindow()
        UI(Sub()
               ' An empty box lets a test compare its text with exactly what was typed.
               Main.webTab.TextUrl(Main.webTab.currentIndex()).Text = ""
               ' The matching forms are collected with ToArray before any of them is hidden, so
               ' the loop does not walk OpenForms while it changes the forms in it.
               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x IsNot Main AndAlso x IsNot keep AndAlso x.Bounds.IntersectsWith(Main.Bounds)).ToArray()
                   f.Hide()
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub StringPanelWindowTypesTheSnippetIntoTheUrlBoxAndEnterLoadsIt()
        Dim url As String = BrowsingTests.Page("snippet.html", "Snippet")
        UI(Sub() Main.ToolStripMenuItemStrPanel.PerformClick())
        Dim panel As FormStrPanel = Shown(Of FormStrPanel)()
        UncoverUrlBox(panel)
        Dim tab As Integer = BrowsingTests.Current
        UI(Sub()
               ' The panel goes to the top-left corner, clear of the main window, which starts at
               ' 420,380.
               panel.Bounds = New Rectangle(0, 0, 400, 300)
               panel.TabControl1.SelectedIndex = 1
               panel.DataGridView1.Rows.Clear()
               ' The URL row is added without a name and the "first" row after it, then ↑ on row 1
               ' swaps them.
               panel.DataGridView1.Rows.Add(Nothing, url)
               panel.DataGridView1.Rows.Add("first", "x")
               ClickCell(panel.DataGridView1, "↑", 1)
               panel.TabControl1.SelectedIndex = 2
               ' With the top-left reference, offsets 200 and -14 must name a point on the URL
               ' box, which UncoverUrlBox has left uncovered.
               panel.RadioTL.Checked = True
               panel.TextOffsetX.Text = "200"
               panel.TextOffsetY.Text = "-14"
               panel.CheckAddEnter.Checked = True
               panel.TabControl1.SelectedIndex = 0
           End Sub)
        Dim buttons As Button() = UI(Function() panel.FlowLayoutPanel1.Controls.OfType(Of Button).ToArray())
        ' The buttons follow the grid order after the swap; the nameless row's button shows its
        ' text, and the third, empty button matches the grid's blank new-entry row.
        Assert.Equal({"first", url, ""}, UI(Function() buttons.Select(Function(b) b.Text).ToArray()))
        ' With the add-Enter option on, the typed text is followed by Enter, so the tab loads the
        ' URL.
        UI(Sub() buttons(1).PerformClick())
        Assert.Equal(url, UI(Function() Main.webTab.TextUrl(tab).Text))
        BrowsingTests.Completed(tab, url)
        UI(Sub() panel.Close())
        ' Closing the panel stores its settings in Main.initial: the X offset typed as text is
        ' kept as the number 200, and the names hold only the two filled rows.
        Assert.Equal(200, UI(Function() Main.initial.strPanelOffsetX))
        Assert.Equal({"first", url}, UI(Function() Main.initial.e_strPanelName))
    End Sub

    <Fact>
    Public Sub StringPanelToolbarTypesTheSnippetAndClosesAfterAsking()
        ' Nothing is kept, so every other window over the main window is hidden.
        UncoverUrlBox(Nothing)
        UI(Sub()
               ' The toolbar is built from the stored settings, so they are set before the menu
               ' click: one entry, reference 0, the same offsets as the window test, and Enter
               ' off.
               Main.initial.e_strPanelName = New String() {"word"}
               Main.initial.e_strPanelStr = New String() {"typed text"}
               Main.initial.strPanelReference = 0
               Main.initial.strPanelOffsetX = 200
               Main.initial.strPanelOffsetY = -14
               Main.initial.strPanelAddEnter = False
               Main.ToolStripMenuItemStrPanelTB.PerformClick()
           End Sub)
        ' The toolbar is found as the last top strip that has two items, the second being the ×
        ' button.
        Dim bar As ToolStrip = UI(Function() Main.ToolStripContainer1.TopToolStripPanel.Controls.OfType(Of ToolStrip).Last(Function(t) t.Items.Count = 2 AndAlso t.Items(1).Text = "×"))
        Dim items As ToolStripItemCollection = UI(Function() CType(bar.Items(0), ToolStripDropDownButton).DropDown.Items)
        ' The hosted checkbox at drop-down index 1 shows the stored Enter setting, which is off
        ' here; index 2 is the snippet item.
        Assert.False(UI(Function() CType(CType(items(1), ToolStripControlHost).Control, CheckBox).Checked))
        UI(Sub() items(2).PerformClick())
        ' Without Enter, only the text is typed and no page load is expected.
        Assert.Equal("typed text", UI(Function() Main.webTab.TextUrl(Main.webTab.currentIndex()).Text))

        ' The × button must ask for confirmation before the toolbar closes.
        Assert.Equal("文字送信メニューを閉じますか?", CloseAfterAsking(bar, bar.Items(1)))
    End Sub

    <Fact>
    Public Sub CaptureToolbarShowsTheGuideCapturesAndSaves()
        PlaceMainWindow()
        UI(Sub() Cursor.Position = Main.PointToScreen(New Point(400, 250)))
        UI(Sub() Main.ToolStripMenuItemCaptureTB.PerformClick())
        ' Clicking the menu item twice must still leave exactly one capture toolbar, found as the
        ' only top strip with seven items.
        UI(Sub() Main.ToolStripMenuItemCaptureTB.PerformClick())
        Dim strips As ToolStrip() = UI(Function() Main.ToolStripContainer1.TopToolStripPanel.Controls.OfType(Of ToolStrip).Where(Function(t) t.Items.Count = 7).ToArray())
        Assert.Equal(1, strips.Length)
        Dim strip As ToolStrip = strips(0)
        Dim file As String = Path.Combine(Path.GetTempPath(), "capture")
        ' Any earlier capture.png is deleted, so the file checked below comes from this run.
        IO.File.Delete(file & ".png")
        ' Saving before any capture must report that nothing has been captured yet.
        UIBegin(Sub() strip.Items(4).PerformClick())
        Assert.Equal("まだキャプチャーされていません", AnswerMessage())

        UI(Sub() strip.Items(0).PerformClick())
        ' Item 0 shows five topmost frames that are not the size window; the one with white as its
        ' transparency key is taken as the guide.
        Dim frames As Form() = UI(Function() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.TopMost AndAlso f.FormBorderStyle <> FormBorderStyle.SizableToolWindow).ToArray())
        Assert.Equal(5, frames.Length)
        Dim guide As Form = frames.First(Function(f) f.TransparencyKey = Color.White)
        ' The guide is set to 240×180 at 500,450, inside the main window placed above.
        UI(Sub() guide.Bounds = New Rectangle(500, 450, 240, 180))
        UI(Sub() strip.Items(2).PerformClick())
        Dim info As Form = UI(Function() Application.OpenForms.Cast(Of Form).First(Function(f) f.FormBorderStyle = FormBorderStyle.SizableToolWindow))
        ' Item 2 opens the size window, whose caption reads width × height.
        Assert.Matches("^[0-9]+ × [0-9]+$", UI(Function() info.Text))
        UI(Sub() strip.Items(3).PerformClick())
        ' The caption splits on spaces into width, × and height, so size(0) is the width and
        ' size(2) the height; a caption such as "240 × 180" gives 240 and 180.
        Dim size As String() = UI(Function() info.Text).Split(" "c)
        Assert.NotNull(UI(Function() info.Controls(0).BackgroundImage))
        ' Item 3 puts the capture into the size window's first control as its background image,
        ' whose width must match the caption.
        Assert.Equal(CInt(size(0)), UI(Function() info.Controls(0).BackgroundImage.Width))

        UIBegin(Sub() strip.Items(4).PerformClick())
        ' The save dialog gets the path without an extension, and the saved name has .png added to
        ' it.
        AnswerFileDialog(file)
        Assert.Equal(file & ".png で保存しました", AnswerMessage())
        Using saved As New Bitmap(file & ".png")
            Assert.Equal(CInt(size(2)), saved.Height)
        End Using

        UI(Sub() strip.Items(1).PerformClick())
        Assert.False(UI(Function() guide.Visible))
        ' Item 1 hides the guide and item 0 shows it again, so closing with item 6 must dispose
        ' both the strip and a visible guide.
        UI(Sub() strip.Items(0).PerformClick())
        UIBegin(Sub() strip.Items(6).PerformClick())
        Assert.Equal("ブラウザ内キャプチャメニューを閉じますか?", AnswerMessage(DialogResult.Yes))
        WaitUI(Function() strip.IsDisposed AndAlso guide.IsDisposed)
        PlaceMainWindow()
        UI(Sub() Main.Left += 10)
    End Sub

    <Fact>
    Public Sub BrowserRectangleIsSetEvenWhenNoBrowserTakesTheFocus()
        PlaceMainWindow()
        UI(Sub()
               ' Only the tabs' created browsers are collected, and disabling each browser's
               ' parent keeps every browser from taking the focus.
               Dim browsers As WebBrowser() = Enumerable.Range(0, Main.webTab.Length()).Select(Function(i) CType(Main.webTab.WebBrowser(i), WebBrowser)).Where(Function(b) b IsNot Nothing AndAlso b.Created).ToArray()
               For Each b As WebBrowser In browsers
                   b.Parent.Enabled = False
               Next
               Try
                   ' setRectangle must still succeed and take its left edge from the last created
                   ' browser's screen position.
                   Assert.True(Main.setRectangle())
                   Assert.Equal(browsers.Last().PointToScreen(Point.Empty).X, ScreenHwnd.e___screenHwnd_left)
               Finally
                   For Each b As WebBrowser In browsers
                       b.Parent.Enabled = True
                   Next
               End Try
           End Sub)
    End Sub

    <Fact>
    Public Sub SurveyShowsTheColourAndPositionUnderTheCursor()
        Dim patch As Form = Nothing
        UI(Sub()
               ' A borderless, topmost 80×80 patch with red 0x12, green 0x34 and blue 0x56 at
               ' 900,100 puts a known colour under the cursor.
               patch = New Form With {.FormBorderStyle = FormBorderStyle.None, .BackColor = Color.FromArgb(&H12, &H34, &H56), .StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(900, 100, 80, 80), .TopMost = True, .ShowInTaskbar = False}
               patch.Show()
           End Sub)
        ' The pause gives the patch time to be drawn before its colour is read.
        Threading.Thread.Sleep(500)
        ' 940,140 is the centre of the patch.
        UI(Sub() Cursor.Position = New Point(940, 140))
        UI(Sub() Main.ToolStripMenuItemSurvey.PerformClick())
        Dim survey As FormSurvey = Shown(Of FormSurvey)()
        ' The label writes the colour as &H followed by the blue, green and red bytes, so 12 34 56
        ' in RGB reads as &H563412.
        WaitUntil(Function() survey.Invoke(Function() survey.LabelColor.Text) = "&H563412")
        survey.Invoke(Sub()
                          Assert.Equal("940", survey.LabelScreenLeft.Text)
                          Assert.Equal("140", survey.LabelScreenTop.Text)
                          ' The browser-relative left is the screen X minus the browser left that
                          ' setRectangle stores.
                          Assert.Equal((940 - ScreenHwnd.e___screenHwnd_left).ToString(), survey.LabelBrowserLeft.Text)
                          ' 910 is 30 pixels left of the cursor's 940, the X of the offset point.
                          Assert.Equal("910", survey.LabelScreenLeftOfs.Text)
                      End Sub)
        ' In a corner the block and the offset point lie partly off the screen; the survey goes on.
        UI(Sub() Cursor.Position = New Point(5, 5))
        ' At X 5, the same 30-pixel offset gives 5 − 30 = −25.
        WaitUntil(Function() survey.Invoke(Function() survey.LabelScreenLeftOfs.Text) = "-25")
        survey.Invoke(Sub()
                          Assert.Equal("5", survey.LabelScreenTop.Text)
                          survey.Close()
                      End Sub)
        UI(Sub() patch.Close())
    End Sub

    <Fact>
    Public Sub ImageIsConvertedToAnArrayOfColours()
        Dim bmp As String = Path.Combine(Path.GetTempPath(), "convert.bmp")
        Using b As New Bitmap(2, 2)
            ' The 2×2 bitmap holds four known colours, one per pixel, which the expected text
            ' reads row by row.
            b.SetPixel(0, 0, Color.FromArgb(&H12, &H34, &H56))
            b.SetPixel(1, 0, Color.White)
            b.SetPixel(0, 1, Color.Black)
            b.SetPixel(1, 1, Color.FromArgb(1, 2, 3))
            b.Save(bmp, Imaging.ImageFormat.Bmp)
        End Using
        UIBegin(Sub() Main.ToolStripMenuItemConvert.PerformClick())
        Dim convert As FormConvert = Shown(Of FormConvert)()
        convert.BeginInvoke(Sub() convert.ButtonOpen.PerformClick())
        AnswerFileDialog(bmp)
        WaitUntil(Function() convert.Invoke(Function() convert.PictureBoxBmp.Image IsNot Nothing))
        ' The last line of the temporary-file log must name a file that exists, the copy taken of
        ' the opened image.
        Dim log As String = Path.Combine(UI(Function() Main.tmpDirectory), "cytology2_tmpfilelog.txt")
        Dim copy As String = File.ReadAllLines(log).Last()
        Assert.True(File.Exists(copy))
        convert.Invoke(Sub()
                           convert.ButtonConvert.PerformClick()
                           ' Each pixel becomes &H plus six hex digits in blue, green, red order:
                           ' (0x12,0x34,0x56) gives &H563412, (1,2,3) gives &H030201, and black
                           ' keeps its zeros as &H000000. Each image row is one array line, the
                           ' first opened with "{" and the next with ", {".
                           Assert.Equal("Dim image01 As Integer(,) = New Integer(,) { _" & vbCrLf &
                                        vbTab & "  {&H563412,&HFFFFFF} _" & vbCrLf &
                                        vbTab & ", {&H000000,&H030201} _" & vbCrLf & "}" & vbCrLf, convert.TextResult.Text)
                       End Sub)
        convert.BeginInvoke(Sub() convert.ButtonClipBoard.PerformClick())
        ' The copy confirms with a message, and the clipboard text is then checked on the form's
        ' thread.
        Assert.Equal("コピーしました", AnswerMessage())
        Assert.StartsWith("Dim image01", convert.Invoke(Function() Clipboard.GetText()))
        convert.Invoke(Sub() convert.ButtonExit.PerformClick())
    End Sub

End Class
