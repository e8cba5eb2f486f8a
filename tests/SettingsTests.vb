''' <summary>
''' Checks the settings dialog and the other setup tools of the running main window. These are the
''' machine information and choices in the settings dialog, the version check against the update
''' data, the add-in list with its copy, edit and delete, the internet options command, the version
''' dialog and the IME choice. Each test opens its window from a menu item, changes controls through
''' Invoke, and answers the message boxes and file dialogs that follow. It then checks the stored
''' state in Main.initial, in the registry, in files, or in logs written by the programs the tool
''' starts. OpenSettings and CloseDialog are shared, and the settings dialog is opened again only
''' after the last one has fully closed.
''' </summary>
<Collection("App")>
Public Class SettingsTests

    Friend Shared Function OpenSettings() As FormSetting
        ' The settings dialog is shown modally, so the click goes through UIBegin, and Shown
        ' returns the form once it is up.
        UIBegin(Sub() Main.ToolStripMenuItemSetting.PerformClick())
        Return Shown(Of FormSetting)()
    End Function

    Friend Shared Sub CloseDialog(ByVal f As Form)
        f.Invoke(Sub() f.Close())
        WaitUntil(Function() Not f.Visible)
        ' Lets the dialog's modal loop end before anything opens it again.
        Threading.Thread.Sleep(500)
    End Sub

    <Fact>
    Public Sub SettingsShowTheMachineAndKeepTheChoices()
        Dim settings As FormSetting = OpenSettings()
        settings.Invoke(Sub()
                            ' On this machine the desktop-composition option is disabled and
                            ' unchecked.
                            Assert.False(settings.CheckDwm.Enabled)
                            Assert.False(settings.CheckDwm.Checked)
                            Assert.StartsWith("メモリ使用量(概算)：", settings.LabelGarbageCollection.Text)
                            Assert.Equal(Process.GetCurrentProcess().Id.ToString(), settings.LabelPid.Text)
                            ' These choices take effect as soon as they change: the render choice
                            ' writes the emulation value, and the new-window choice and emergency
                            ' flag go to Main.initial, all checked before the dialog closes.
                            settings.RadioRender90000.Checked = True
                            settings.RadioNewWindow2.Checked = True
                            settings.CheckEmergency.Checked = True
                            settings.ButtonDwmBench.PerformClick()
                            ' The benchmark result is a positive count per second, with optional
                            ' thousands commas.
                            Assert.Matches("^結果：[1-9][0-9,]*/sec$", settings.LabelDwmBench.Text)
                        End Sub)
        ' Garbage collection reports through a message box, which is answered with OK.
        settings.BeginInvoke(Sub() settings.ButtonGarbageCollection.PerformClick())
        AnswerMessage(DialogResult.OK)
        ' The emulation value is keyed by the executable's file name, taken as the path after the
        ' startup folder and its separator.
        Dim exe As String = Application.ExecutablePath.Substring(Application.StartupPath.Length + 1)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
            Assert.Equal(9000, CInt(key.GetValue(exe)))
        End Using
        Assert.Equal(2, UI(Function() Main.initial.settingExternalWebBrowserAction))
        Assert.True(UI(Function() Main.initial.settingEmergency))

        settings.BeginInvoke(Sub() settings.ButtonExternalBrowser.PerformClick())
        Dim browser As String = Path.Combine(Path.GetTempPath(), "browser.exe")
        File.WriteAllText(browser, "")
        AnswerFileDialog(browser)
        ' The external browser setting is polled because the button runs through BeginInvoke and a
        ' file dialog; a blank file named browser.exe is enough to be chosen.
        WaitUntil(Function() UI(Function() Main.initial.settingExternalWebBrowser) = browser)
        settings.Invoke(Sub()
                            Assert.Equal(browser, settings.LabelExternalWebBrowserName.Text)
                            ' Render 0 and emergency off are set back before closing, so later
                            ' tests start without them.
                            settings.RadioRender0.Checked = True
                            settings.CheckEmergency.Checked = False
                        End Sub)
        CloseDialog(settings)
    End Sub

    <Fact>
    Public Sub VersionCheckAnswersFromTheUpdateServer()
        ' The version check reads the latest version from the file this variable names, so the
        ' test sets the answer by writing that file.
        Dim latest As String = Environment.GetEnvironmentVariable("CYTOLOGY2_LATEST")
        ' The updater started by the check writes its command line to this log in the user
        ' profile.
        Dim log As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "vck.exe.log")
        ' Raising OnActivated makes the main window create vCheck, which must exist before the
        ' check button is used.
        UI(Sub() Fire(Main, "OnActivated", EventArgs.Empty))
        WaitUI(Function() Main.vCheck IsNot Nothing)
        ' Writing the running assembly's own version makes it the latest, so the check must call
        ' the program current.
        File.WriteAllText(latest, GetType(Form1).Assembly.GetName().Version.ToString())
        Dim settings As FormSetting = OpenSettings()
        settings.BeginInvoke(Sub() settings.ButtonCheckNewVersion.PerformClick())
        Assert.Equal("現在のバージョンは最新です。", AnswerMessage())

        ' The update is asked for over https, and its updater is started from the program's folder
        ' whatever the current folder is.
        File.WriteAllText(latest, "9.1.0.0")
        Dim current As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        settings.BeginInvoke(Sub() settings.ButtonCheckNewVersion.PerformClick())
        ' Answering Yes to the update found starts the updater.
        Assert.Contains("新しいバージョンが見つかりました", AnswerMessage(DialogResult.Yes))
        ' The logged line holds the current version, the new version, the https package address
        ' and log.txt, in that order.
        WaitUntil(Function() File.Exists(log) AndAlso File.ReadAllText(log).StartsWith("currentversion=" & GetType(Form1).Assembly.GetName().Version.ToString() & " 9.1.0.0 https://updates.example/application/cytology2_9.1.0.0.zip log.txt"))
        Directory.SetCurrentDirectory(current)

        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Routing requests through port 1 on the loopback host makes the fetch fail; the old proxy
        ' is restored as soon as the message is answered.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        settings.BeginInvoke(Sub() settings.ButtonCheckNewVersion.PerformClick())
        Dim message As String = AnswerMessage()
        Net.WebRequest.DefaultWebProxy = proxy
        Assert.Equal("最新バージョン情報は取得できませんでした。しばらく時間を置いてからお試しください。", message)
        ' The latest-version file is left at 2.0.0.0.
        File.WriteAllText(latest, "2.0.0.0")
        CloseDialog(settings)
    End Sub

    <Fact>
    Public Sub AddInListAddsEditsAndDeletesFiles()
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        Dim source As String = Path.Combine(Path.GetTempPath(), "listed.txt")
        ' The source starts with a comment line, which the list shows in its second column.
        File.WriteAllText(source, "'first line" & vbCrLf & "Public Class AddIn" & vbCrLf & "End Class")
        UIBegin(Sub() Main.ToolStripMenuItemAddIn.PerformClick())
        Dim list As FormAddIn = Shown(Of FormAddIn)()
        list.BeginInvoke(Sub() list.ButtonAdd.PerformClick())
        AnswerFileDialog(source)
        Assert.Contains("listed.txt を準備しました", AnswerMessage())
        ' Adding the same name again asks whether to overwrite; after Yes a second message follows
        ' and is answered.
        list.BeginInvoke(Sub() list.ButtonAdd.PerformClick())
        AnswerFileDialog(source)
        Assert.Contains("上書きコピーしますか", AnswerMessage(DialogResult.Yes))
        AnswerMessage()
        ' The add-in folder's own file, chosen again, is kept.
        list.BeginInvoke(Sub() list.ButtonAdd.PerformClick())
        AnswerFileDialog(Path.Combine(DocDirectory, "addin", "listed.txt"))
        Assert.Contains("上書きコピーしますか", AnswerMessage(DialogResult.Yes))
        Assert.Contains("listed.txt を準備しました", AnswerMessage())
        ' Overwriting the file with itself must leave its content, so the first line is still
        ' there.
        Assert.StartsWith("'first line", File.ReadAllText(Path.Combine(DocDirectory, "addin", "listed.txt")))
        ' The row is found by file name, since other add-ins may be listed too.
        Dim row As Integer = list.Invoke(Function() list.DataGridViewAddIn.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "listed.txt").Index)
        Assert.Equal("'first line", list.Invoke(Function() CStr(list.DataGridViewAddIn(1, row).Value)))

        list.Invoke(Sub()
                        list.RadioNotepad.Checked = True
                        ' With RadioNotepad checked, the Edit cell opens the file in that editor,
                        ' which logs its command line in the home folder.
                        ClickCell(list.DataGridViewAddIn, "Edit", row)
                    End Sub)
        ' The path is built with a backslash on Main.addInDirectory, the form in which it is
        ' passed to the editor.
        Dim edited As String = UI(Function() Main.addInDirectory) & "\listed.txt"
        WaitUntil(Function() File.Exists(Path.Combine(home, "notepad.exe.log")) AndAlso File.ReadAllText(Path.Combine(home, "notepad.exe.log")).Contains(edited))
        list.Invoke(Sub() list.RadioTxt.Checked = True)
        ' Checking RadioTxt stores TextEditor as 1.
        Assert.Equal(1, UI(Function() Main.initial.TextEditor))

        ' Delete asks for confirmation through a message box, so it is started with BeginInvoke
        ' and answered with OK.
        list.BeginInvoke(Sub() ClickCell(list.DataGridViewAddIn, "Delete", row))
        Assert.Contains("削除してもよろしいですか", AnswerMessage(DialogResult.OK))
        WaitUntil(Function() Not File.Exists(Path.Combine(DocDirectory, "addin", "listed.txt")))
        list.Invoke(Sub() list.ButtonExit.PerformClick())
        ' Closing the list rebuilds the add-in select menu without the deleted file.
        WaitUI(Function() Not Main.ToolStripMenuItemAddInSelect.DropDownItems.Cast(Of ToolStripItem).Any(Function(i) i.Text = "listed.txt"))
    End Sub

    <Fact>
    Public Sub InternetOptionsRunTheControlPanel()
        Dim log As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "rundll32.exe.log")
        UI(Sub() Main.ToolStripMenuItemInternetOption.PerformClick())
        ' The menu item runs rundll32 with the internet control panel applet, whose command line
        ' is checked in the log.
        WaitUntil(Function() File.Exists(log) AndAlso File.ReadAllText(log).Contains("shell32.dll,Control_RunDLL inetcpl.cpl"))
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheVersionAndFolders()
        UIBegin(Sub() Main.ToolStripMenuItemVersion.PerformClick())
        Dim dialog As FormVersion = Shown(Of FormVersion)()
        dialog.Invoke(Sub()
                          Assert.Equal("Version." & GetType(Form1).Assembly.GetName().Version.ToString(), dialog.LabelVersion.Text)
                          Assert.Equal(Main.cytology2Directory, dialog.LabelDoc.Text)
                          ' The settings file is init.xml in the program's document folder.
                          Assert.Equal(Main.cytology2Directory & "\init.xml", dialog.LabelInit.Text)
                          dialog.Close()
                      End Sub)
    End Sub

    <Fact>
    Public Sub ImeChoiceSetsTheTabsImeModeAndIsKept()
        UI(Sub()
               ' Index 1 maps to ImeMode.NoControl and index 0 to ImeMode.On, and each index is
               ' kept in Main.initial.strIme.
               Main.ToolStripComboIME.SelectedIndex = 1
               Assert.Equal(ImeMode.NoControl, Main.TabControl1.ImeMode)
               Assert.Equal(1, Main.initial.strIme)
               Main.ToolStripComboIME.SelectedIndex = 0
               Assert.Equal(ImeMode.On, Main.TabControl1.ImeMode)
               Assert.Equal(0, Main.initial.strIme)
           End Sub)
    End Sub

End Class
