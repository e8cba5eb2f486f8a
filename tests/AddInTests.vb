''' <summary>
''' Drives the program's add-in feature end to end: helpers write add-in source files into the addin
''' folder, reload the add-in menu through the add-in list window, choose an entry so the program
''' compiles it, and then press the execute and stop buttons of the strip that appears. The
''' generated add-ins report what ran by appending to temp log files through Std.Type___StdFunc, so
''' tests check behaviour by polling those logs with WaitUntil. Ready waits until StripText shows
''' the add-in's name with its two buttons, and tests then call Execute and Stop in that order.
''' </summary>
<Collection("App")>
Public Class AddInTests

    ''' <summary>
    ''' Writes an add-in into the addin folder and lets the (A) menu pick it up, as closing the
    ''' add-in list does.
    ''' </summary>
    Friend Shared Sub WriteAddIn(ByVal name As String, ByVal code As String)
        ' Saved as Shift-JIS, the same encoding (code page 932) that Encode compresses from.
        File.WriteAllText(Path.Combine(DocDirectory, "addin", name), code, Text.Encoding.GetEncoding("shift_jis"))
        ' UIBegin, not UI, because the menu item opens the add-in list modally, and a blocking
        ' Invoke would not return until that window closed.
        UIBegin(Sub() Main.ToolStripMenuItemAddIn.PerformClick())
        ' Shown waits until the list's Load has run, so the exit click below is not lost on a form
        ' that is still loading.
        Dim list As FormAddIn = Shown(Of FormAddIn)()
        list.Invoke(Sub() list.ButtonExit.PerformClick())
        ' The menu entry carries the full file name, extension included, and appears only once the
        ' list has closed; Choose depends on finding it.
        WaitUI(Function() Main.ToolStripMenuItemAddInSelect.DropDownItems.Cast(Of ToolStripItem).Any(Function(i) i.Text = name))
    End Sub

    ''' <summary>
    ''' Chooses an add-in from the (A) menu, which compiles it and calls AddIn_Load.
    ''' </summary>
    Friend Shared Sub Choose(ByVal name As String)
        ' Begin-invoked because choosing may show a MessageBox, which the caller answers with
        ' AnswerMessage; First throws if the entry is not in the menu.
        UIBegin(Sub() Main.ToolStripMenuItemAddInSelect.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = name).PerformClick())
    End Sub

    ''' <summary>
    ''' Writes, chooses and waits for the READY strip.
    ''' </summary>
    Friend Shared Sub Ready(ByVal name As String, ByVal code As String)
        WriteAddIn(name, code)
        Choose(name)
        ' The label is the name without its extension followed by the two button texts, so
        ' "load.txt" gives "load:実行(&E)|停止(&X)"; if the strip never shows this, WaitUntil throws
        ' after 60 seconds.
        WaitUntil(Function() StripText() = Path.GetFileNameWithoutExtension(name) & ":実行(&E)|停止(&X)")
    End Sub

    Friend Shared Function StripText() As String
        ' Returns "" when ToolStrip2 is absent or disposed, which the tests use to check that a
        ' failed choice leaves no strip.
        Return UI(Function() If(Main.ToolStrip2 Is Nothing OrElse Main.ToolStrip2.IsDisposed, "", String.Join("|", Main.ToolStrip2.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))))
    End Function

    Friend Shared Sub Execute()
        ' Items(0) is the execute button; it is begin-invoked because the click does not return
        ' until AddIn_Start does, and in LoggingAddIn that can take up to 120 seconds.
        UIBegin(Sub() Main.ToolStrip2.Items(0).PerformClick())
    End Sub

    Friend Shared Sub [Stop]()
        ' Items(1) is the stop button; the click is synchronous, so it has been handled by the
        ' time this returns.
        UI(Sub() Main.ToolStrip2.Items(1).PerformClick())
    End Sub

    ''' <summary>
    ''' A file in the temp folder, as VB source text.
    ''' </summary>
    Friend Shared Function Mark(ByVal name As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        ' Deleting first gives each test an empty log even if an earlier run left one; File.Delete
        ' does nothing for a missing file.
        IO.File.Delete(file)
        Return file
    End Function

    ''' <summary>
    ''' An add-in whose subs append their names to the log file; Start waits on StopFlag.
    ''' </summary>
    Friend Shared Function LoggingAddIn(ByVal log As String) As String
        ' The log path goes into a VB string literal as it is, so it must contain no double quote.
        ' After WaitSec the add-in logs "short" if less than 60 s passed, then the StopFlag value,
        ' so a stop that cuts the wait short logs "waited short True;".
        Return "Public Class AddIn" & vbCrLf &
               "    Dim f As Object = Activator.CreateInstance(Std.Type___StdFunc)" & vbCrLf &
               "    Public Sub AddIn_Load()" & vbCrLf &
               "        f.FileAppend(""" & log & """, ""load;"")" & vbCrLf &
               "    End Sub" & vbCrLf &
               "    Public Sub AddIn_Start()" & vbCrLf &
               "        f.FileAppend(""" & log & """, ""start;"")" & vbCrLf &
               "        Dim sw As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()" & vbCrLf &
               "        f.WaitSec(120)" & vbCrLf &
               "        f.FileAppend(""" & log & """, ""waited "" & If(sw.ElapsedMilliseconds < 60000, ""short"", ""long"") & "" "" & Std.StopFlag & "";"")" & vbCrLf &
               "    End Sub" & vbCrLf &
               "    Public Sub AddIn_Stop()" & vbCrLf &
               "        f.FileAppend(""" & log & """, ""stop;"")" & vbCrLf &
               "    End Sub" & vbCrLf &
               "End Class" & vbCrLf
    End Function

    ''' <summary>
    ''' An add-in whose Start and Stop append their names to the log file and return.
    ''' </summary>
    Friend Shared Function QuickAddIn(ByVal log As String) As String
        ' Unlike LoggingAddIn, this add-in has no AddIn_Load, and its AddIn_Start returns at once.
        Return "Public Class AddIn" & vbCrLf &
               "    Dim f As Object = Activator.CreateInstance(Std.Type___StdFunc)" & vbCrLf &
               "    Public Sub AddIn_Start()" & vbCrLf &
               "        f.FileAppend(""" & log & """, ""start;"")" & vbCrLf &
               "    End Sub" & vbCrLf &
               "    Public Sub AddIn_Stop()" & vbCrLf &
               "        f.FileAppend(""" & log & """, ""stop;"")" & vbCrLf &
               "    End Sub" & vbCrLf &
               "End Class" & vbCrLf
    End Function

    Friend Shared Function ReadLog(ByVal log As String) As String
        ' A log that has not been written yet reads as "", so WaitUntil conditions can compare
        ' before the add-in runs.
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    ''' <summary>
    ''' The inverse of Form1's angouDecode and decodeEach: Shift-JIS, GZip, Base64, then the four
    ''' letters of the alphabet that the header names are rotated.
    ''' </summary>
    Private Shared Function Encode(ByVal code As String) As String
        Dim ms As New MemoryStream()
        Using gz As New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Compress)
            Dim data As Byte() = Text.Encoding.GetEncoding(932).GetBytes(code)
            gz.Write(data, 0, data.Length)
        End Using
        ' ToArray is called after the GZipStream is disposed, because the gzip trailer is written
        ' only on close; MemoryStream.ToArray still works on a closed stream.
        Dim payload As String = Convert.ToBase64String(ms.ToArray())
        Dim a As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        ' Positions in a: 7 is 'H', 21 is 'V', 40 is 'o' and 62 is '+'.
        Dim n As Integer() = {7, 21, 40, 62}
        Dim rotated As New Text.StringBuilder()
        For Each c As Char In payload
            ' k is the character's place in n, or -1 for any other character, including the '='
            ' padding, for which a.IndexOf already returns -1.
            Dim k As Integer = Array.IndexOf(n, a.IndexOf(c))
            ' Each of the four characters becomes the next one in n, wrapping round at the end:
            ' 'H' becomes 'V', 'V' becomes 'o', 'o' becomes '+', and '+' becomes 'H'.
            rotated.Append(If(k < 0, c, a(n((k + 1) Mod 4))))
        Next
        ' The fixed header goes in front, with no separator before the rotated payload.
        Return "@C2ENC:xxx02xxxxxxxxxx07xxxxxxxxxx21xxxxxxxxxx40xxxxxxxxxx62" & rotated.ToString()
    End Function

    <Fact>
    Public Sub ChoosingAnAddInCompilesItAndRunsAddInLoad()
        Dim log As String = Mark("load.log")
        Ready("load.txt", LoggingAddIn(log))
        ' Choosing runs only AddIn_Load, so the log holds "load;" and nothing from Start.
        WaitUntil(Function() ReadLog(log) = "load;")
        ' Reads Form1's private compileTypeStandard field by reflection, then reads, late-bound,
        ' the shared Platform property of the type it holds.
        Assert.Equal("CYTOLOGY", UI(Function() CStr(Main.GetType().GetField("compileTypeStandard", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main).GetProperty("Platform").GetValue(Nothing))))
    End Sub

    <Fact>
    Public Sub EncodedBlocksAreDecodedAndABrokenBlockBecomesComments()
        Dim log As String = Mark("encoded.log")
        ' The encoded text replaces the whole AddIn_Load sub; its Japanese literal checks the
        ' Shift-JIS round trip through GZip and Base64.
        Dim block As String = Encode("    Public Sub AddIn_Load()" & vbCrLf & "        f.FileAppend(""" & log & """, ""日本語;"")" & vbCrLf & "    End Sub")
        ' The block is split after 70 characters, so the program has to join a block's lines
        ' before decoding it.
        Ready("encoded.txt", "Public Class AddIn" & vbCrLf &
                             "    Dim f As Object = Activator.CreateInstance(Std.Type___StdFunc)" & vbCrLf &
                             block.Substring(0, 70) & vbCrLf & block.Substring(70) & vbCrLf & vbCrLf &
                             "End Class" & vbCrLf)
        ' Only the decoded AddIn_Load can have written this text.
        WaitUntil(Function() ReadLog(log) = "日本語;")

        ' Cutting the block at 60 characters and appending "!!!!" makes it undecodable, since '!'
        ' is not a Base64 character.
        WriteAddIn("broken.txt", "Public Class AddIn" & vbCrLf & block.Substring(0, 60) & "!!!!" & vbCrLf & vbCrLf & "End Class" & vbCrLf)
        Choose("broken.txt")
        Assert.Contains("圧縮コードが破損しています", AnswerMessage())
        ' Even after the broken-block message, the file still compiles and its strip appears.
        WaitUntil(Function() StripText() = "broken:実行(&E)|停止(&X)")
    End Sub

    <Fact>
    Public Sub CompileErrorsAreListedAndAFileWithoutAddInIsReported()
        WriteAddIn("error.txt", "Public Class AddIn" & vbCrLf & "    Public Sub AddIn_Load()" & vbCrLf & "        Undefined()" & vbCrLf & "    End Sub" & vbCrLf & "End Class" & vbCrLf)
        Choose("error.txt")
        Dim message As String = AnswerMessage()
        Assert.Contains("Line:3 Column:", message)
        Assert.Contains("BC30451", message)
        ' A failed compile leaves no strip, so StripText is "".
        Assert.Equal("", StripText())

        WriteAddIn("noaddin.txt", "Public Class Other" & vbCrLf & "End Class" & vbCrLf)
        Choose("noaddin.txt")
        ' A source without an AddIn class is refused with this message, and again no strip
        ' appears.
        Assert.Contains("プログラムコードはAddInクラスで作成します", AnswerMessage())
        Assert.Equal("", StripText())
    End Sub

    <Fact>
    Public Sub ExecuteRunsAddInStartOnceAndStopEndsItsWait()
        Dim log As String = Mark("run.log")
        Ready("run.txt", LoggingAddIn(log))
        Execute()
        ' AddIn_Start has now logged "start;" and is inside its 120-second WaitSec.
        WaitUntil(Function() ReadLog(log) = "load;start;")
        Assert.Equal("run:実行(&E)|停止(&X)", StripText())
        ' Calls the execute handler directly while Start is still waiting; the log must not gain a
        ' second "start;".
        UI(Sub() Main.ToolStripButtonExec_Click(Nothing, Nothing))
        Assert.Equal("load;start;", ReadLog(log))
        [Stop]()
        ' Stop runs AddIn_Stop first and sets StopFlag, which ends WaitSec well before 60 seconds,
        ' so the log reads "waited short True;".
        WaitUntil(Function() ReadLog(log) = "load;start;stop;waited short True;")
        ' Once Start has returned, the execute button is unchecked and the strip stays.
        WaitUntil(Function() StripText() = "run:実行(&E)|停止(&X)" AndAlso UI(Function() Not CType(Main.ToolStrip2.Items(0), ToolStripButton).Checked))
    End Sub

    <Fact>
    Public Sub AnAddInUsesTheProgramThroughStdAndStopsItself()
        ' Page writes a local HTML file titled "AddIn" and returns its file URI.
        Dim url As String = BrowsingTests.Page("addin.html", "AddIn")
        Dim log As String = Mark("std.log")
        Ready("std.txt", "Public Class AddIn" & vbCrLf &
                         "    Public Sub AddIn_Start()" & vbCrLf &
                         "        Dim tb As Object = Activator.CreateInstance(Std.Type___TabBrowser)" & vbCrLf &
                         "        tb.DocumentCompletedEventAdd(New EventHandler(AddressOf Completed))" & vbCrLf &
                         "        tb.Navigate(""" & url & """)" & vbCrLf &
                         "    End Sub" & vbCrLf &
                         "    Sub Completed(sender As Object, e As EventArgs)" & vbCrLf &
                         "        Dim f As Object = Activator.CreateInstance(Std.Type___StdFunc)" & vbCrLf &
                         "        f.FileWrite(""" & log & """, sender.WebBrowser.DocumentTitle & "" "" & (Std.Type___ExcelSheet Is Nothing))" & vbCrLf &
                         "        sender.DocumentCompletedEventRemove(New EventHandler(AddressOf Completed))" & vbCrLf &
                         "        Std.AddressOf___exitAddIn.DynamicInvoke()" & vbCrLf &
                         "    End Sub" & vbCrLf &
                         "End Class" & vbCrLf)
        Execute()
        ' "AddIn True" means the page title was read through the TabBrowser's WebBrowser and
        ' Std.Type___ExcelSheet was Nothing.
        WaitUntil(Function() ReadLog(log) = "AddIn True")
        ' exitAddIn ends the run by itself: the execute button is unchecked with no Stop click,
        ' and e___StopFlag is set.
        WaitUI(Function() Not CType(Main.ToolStrip2.Items(0), ToolStripButton).Checked)
        Assert.True(UI(Function() Std.e___StopFlag))
    End Sub

    <Fact>
    Public Sub DocumentCompletedReachesEachHandlerUntilItIsRemoved()
        Dim one As String = BrowsingTests.Page("one.html", "One")
        Dim two As String = BrowsingTests.Page("two.html", "Two")
        Dim log As String = Mark("completed.log")
        ' Second is added before First, and each removal uses a newly made delegate for the same
        ' method. The expected log shows that handlers run in the order added, that First no
        ' longer fires for page Two after removing itself, and that Second sees both pages.
        Ready("completed.txt", "Public Class AddIn" & vbCrLf &
                               "    Dim f As Object = Activator.CreateInstance(Std.Type___StdFunc)" & vbCrLf &
                               "    Public Sub AddIn_Start()" & vbCrLf &
                               "        Dim tb As Object = Activator.CreateInstance(Std.Type___TabBrowser)" & vbCrLf &
                               "        tb.DocumentCompletedEventAdd(New EventHandler(AddressOf Second))" & vbCrLf &
                               "        tb.DocumentCompletedEventAdd(New EventHandler(AddressOf First))" & vbCrLf &
                               "        tb.Navigate(""" & one & """)" & vbCrLf &
                               "    End Sub" & vbCrLf &
                               "    Sub First(sender As Object, e As EventArgs)" & vbCrLf &
                               "        f.FileAppend(""" & log & """, ""first "" & sender.WebBrowser.DocumentTitle & "";"")" & vbCrLf &
                               "        sender.DocumentCompletedEventRemove(New EventHandler(AddressOf First))" & vbCrLf &
                               "        sender.Navigate(""" & two & """)" & vbCrLf &
                               "    End Sub" & vbCrLf &
                               "    Sub Second(sender As Object, e As EventArgs)" & vbCrLf &
                               "        f.FileAppend(""" & log & """, ""second "" & sender.WebBrowser.DocumentTitle & "";"")" & vbCrLf &
                               "        If sender.WebBrowser.DocumentTitle = ""Two"" Then sender.DocumentCompletedEventRemove(New EventHandler(AddressOf Second))" & vbCrLf &
                               "    End Sub" & vbCrLf &
                               "End Class" & vbCrLf)
        Execute()
        WaitUntil(Function() ReadLog(log) = "second One;first One;second Two;")
        [Stop]()
    End Sub

    <Fact>
    Public Sub AddInToolbarTakesItemsOnceAndIsCleared()
        ' Load calls addInMenuAdd once and addInMenuAddOnce twice, and the expected "one|two"
        ' shows that the second "one" was not added; Start calls addInMenuRemove.
        Ready("menu.txt", "Public Class AddIn" & vbCrLf &
                          "    Public Sub AddIn_Load()" & vbCrLf &
                          "        Std.AddressOf___addInMenuAdd.DynamicInvoke(New System.Windows.Forms.ToolStripButton(""one""))" & vbCrLf &
                          "        Std.AddressOf___addInMenuAddOnce.DynamicInvoke(New System.Windows.Forms.ToolStripButton(""one""))" & vbCrLf &
                          "        Std.AddressOf___addInMenuAddOnce.DynamicInvoke(New System.Windows.Forms.ToolStripLabel(""two""))" & vbCrLf &
                          "    End Sub" & vbCrLf &
                          "    Public Sub AddIn_Start()" & vbCrLf &
                          "        Std.AddressOf___addInMenuRemove.DynamicInvoke()" & vbCrLf &
                          "    End Sub" & vbCrLf &
                          "End Class" & vbCrLf)
        WaitUI(Function() String.Join("|", Main.ToolStrip3.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text)) = "one|two")
        Execute()
        ' addInMenuRemove in AddIn_Start empties ToolStrip3.
        WaitUI(Function() Main.ToolStrip3.Items.Count = 0)
        [Stop]()
    End Sub

End Class
