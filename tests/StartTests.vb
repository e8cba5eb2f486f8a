''' <summary>
''' Checks how the program starts and ends: the first start shows one page plus a "+" page and an
''' addin folder, the window size is saved to init.xml and comes back on the next start, and a
''' broken init.xml gives the defaults. Settings chosen in FormSetting must survive a restart, the
''' running add-in must log its stop on exit, and temp copies listed in the temp file log must be
''' gone after the next start. The last test runs the executable with a URL and drives it with
''' xdotool key presses, counting new windows and page loads.
''' </summary>
<Collection("App")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsOnePageAndSavesTheWindowSizeForTheNextStart()
        ' Two pages: the one web page and the "+" page that adds more, which is why webTab's
        ' current index is 0.
        Assert.Equal(2, UI(Function() Main.TabControl1.TabCount))
        Assert.Equal("+", UI(Function() Main.TabControl1.TabPages(1).Text))
        Assert.Equal(0, UI(Function() Main.webTab.currentIndex()))
        Assert.True(Directory.Exists(Path.Combine(DocDirectory, "addin")))

        ' The window is set to Normal before the size, so 777 by 555 is the size it really has
        ' when Stop writes init.xml.
        UI(Sub()
               Main.WindowState = FormWindowState.Normal
               Main.Size = New Size(777, 555)
           End Sub)
        App.Stop()
        Assert.True(File.Exists(Path.Combine(DocDirectory, "init.xml")))
        App.Start()
        Assert.Equal(New Size(777, 555), UI(Function() Main.Size))
        ' The saved width is read back into initial as well as applied to the window.
        Assert.Equal(777, UI(Function() Main.initial.Width))

        ' A broken init.xml gives the defaults, as a missing one does.
        App.Stop()
        ' The XML is cut off inside open elements, so it cannot be parsed.
        File.WriteAllText(Path.Combine(DocDirectory, "init.xml"), "<?xml version=""1.0""?><C_initial><Width>")
        App.Start()
        ' strPanelAddEnter being True is the sign that default values were used.
        Assert.True(UI(Function() Main.initial.strPanelAddEnter))
    End Sub

    <Fact>
    Public Sub ExitStopsTheAddInAndTheNextStartKeepsTheSettingsAndDeletesTempCopies()
        ' QuickAddIn writes "start;" and "stop;" to this log, as the later asserts show.
        Dim log As String = AddInTests.Mark("exit.log")
        AddInTests.Ready("exit.txt", AddInTests.QuickAddIn(log))
        UIBegin(Sub() Main.ToolStripMenuItemSetting.PerformClick())
        Dim settings As FormSetting = Shown(Of FormSetting)()
        settings.Invoke(Sub()
                            settings.RadioRender90000.Checked = True
                            settings.RadioNewWindow1.Checked = True
                            settings.CheckEmergency.Checked = True
                            settings.Close()
                        End Sub)
        Dim tmp As String = UI(Function() Main.tmpDirectory).Replace("\", "/")
        Dim copy As String = Path.Combine(tmp, "tmpleft.bmp")
        File.WriteAllText(copy, "")
        ' The copy's path is listed in the temp file log, and the assert after the restart expects
        ' the file to be deleted at start.
        File.AppendAllText(Path.Combine(tmp, "cytology2_tmpfilelog.txt"), copy & vbCrLf)
        AddInTests.Execute()
        WaitUntil(Function() AddInTests.ReadLog(log) = "start;")

        App.Stop()
        ' Stopping the app must also stop the add-in that Execute started.
        Assert.Equal("start;stop;", AddInTests.ReadLog(log))
        App.Start()
        Assert.Equal("Version." & GetType(Form1).Assembly.GetName().Version.ToString(), App.SplashVersion)
        Assert.False(File.Exists(copy))
        ' The three choices must have survived the restart; they are then put back to the other
        ' options so later tests in the collection start from those.
        UIBegin(Sub() Main.ToolStripMenuItemSetting.PerformClick())
        settings = Shown(Of FormSetting)()
        settings.Invoke(Sub()
                            Assert.True(settings.RadioRender90000.Checked)
                            Assert.True(settings.RadioNewWindow1.Checked)
                            Assert.True(settings.CheckEmergency.Checked)
                            settings.RadioRender0.Checked = True
                            settings.RadioNewWindow0.Checked = True
                            settings.CheckEmergency.Checked = False
                            settings.Close()
                        End Sub)
    End Sub

    Private Shared Function MainWindows() As String()
        ' Window ids of visible windows titled exactly CYTOLOGY2, one per output line, with empty
        ' lines dropped.
        Return Xdotool("search --onlyvisible --name ^CYTOLOGY2$").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub CommandLineUrlIsLoadedAndNewWindowAndNewSessionStartTheProgramAgain()
        ' Windows already open are kept out of every count below.
        Dim before As String() = MainWindows()
        Using server As New Loopback()
            ' Counts requests whose path is /commandline, so each window that loads the URL adds
            ' one.
            Dim loads As Func(Of Integer) = Function() server.Requests.Where(Function(r) r(0) = "/commandline").Count()
            Dim program As Process = Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cytology2.exe"), server.Address & "commandline")
            Try
                WaitUntil(Function() loads() = 1 AndAlso MainWindows().Except(before).Count = 1)
                Dim window As String = MainWindows().Except(before).Single()
                ' The pauses give a new window time to settle, and focus is set again before each
                ' key press.
                Threading.Thread.Sleep(3000)
                Xdotool("windowfocus --sync " & window)
                ' Ctrl+N opens a second window that loads the same URL, so loads reach 2.
                Xdotool("key ctrl+n")
                WaitUntil(Function() loads() = 2 AndAlso MainWindows().Except(before).Count = 2)
                Threading.Thread.Sleep(3000)
                Xdotool("windowfocus --sync " & window)
                Xdotool("key alt+f")
                Threading.Thread.Sleep(1000)
                Xdotool("key i")
                WaitUntil(Function() MainWindows().Except(before).Count = 3)
                Threading.Thread.Sleep(5000)
                Assert.Equal(2, loads())
            Finally
                ' pkill -P ends the program's child processes before the program itself is killed.
                Process.Start("pkill", "-P " & program.Id).WaitForExit()
                program.Kill()
            End Try
        End Using
    End Sub

End Class
