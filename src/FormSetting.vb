' A settings dialog that loads current values into its controls and writes each change back
' straight away, mostly into fields of Form1.initial. Rendering choices go instead into per-user
' registry values under Internet Explorer's FeatureControl keys, named after the running
' executable's file name. On load, rendarLoad reads those values back to select a radio button,
' and RadioRender_CheckedChanged writes the chosen pair out again. A benchmark button calls
' ScreenHwnd.GetColor in a loop until a one-second timer sets the shared stopFlag field.
Imports Microsoft.Win32

Public Class FormSetting

    Private Sub FormSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim d As New C_dwm
        Dim windowsVersion As Integer = d.getWindowsVersion()
        ' Only version codes 3 and 4 keep the composition checkbox usable; any other code unchecks
        ' it and disables it.
        If windowsVersion <> 3 AndAlso windowsVersion <> 4 Then
            '3:Vista
            '4:Win7
            CheckDwm.Checked = False
            CheckDwm.Enabled = False
        End If
        d = Nothing

        '初期値用にメモ
        LabelGarbageCollection.Text = "メモリ使用量(概算)：" & GC.GetTotalMemory(False).ToString("#,##0")

        ' Checking a render button inside rendarLoad raises RadioRender_CheckedChanged, which
        ' rewrites both registry values. For example, a stored 90000 is written back as 90000 and
        ' 9000. RadioRender0 is not handled there, so selecting it writes nothing.
        rendarLoad()

        LabelPid.Text = Diagnostics.Process.GetCurrentProcess().Id.ToString()

        ' Checking a button here raises RadioNewWindow_CheckedChanged, which stores the same value
        ' back. A value outside 0 to 3 selects none of the buttons.
        Select Case Form1.initial.settingExternalWebBrowserAction
            Case 0
                RadioNewWindow0.Checked = True
            Case 1
                RadioNewWindow1.Checked = True
            Case 2
                RadioNewWindow2.Checked = True
            Case 3
                RadioNewWindow3.Checked = True
        End Select
        LabelExternalWebBrowserName.Text = Form1.initial.settingExternalWebBrowser

    End Sub

    Private Sub CheckDwm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDwm.CheckedChanged
        Dim d As New C_dwm
        ' ControlAero is given the inverse of the checkbox. Only a True result stores the new
        ' state in settingDwm.
        If d.ControlAero(Not CheckDwm.Checked) = False Then
            MessageBox.Show(Me, "WindowsAero(デスクトップコンポジション)の変更はできませんでした", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Form1.initial.settingDwm = CheckDwm.Checked
        End If
        d = Nothing
    End Sub

    Private Sub ButtonDwmBench_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDwmBench.Click
        ButtonDwmBench.Enabled = False
        ' DoEvents lets the disabled button repaint before the busy loop takes over the UI thread.
        Application.DoEvents()

        Dim counter As Integer
        Dim js As New ScreenHwnd()
        counter = 0
        Dim ret As Integer
        Dim i As Integer = 0

        ' stopFlag must be cleared before the timer starts, because the loop polls it and
        ' timer01_Tick sets it after about 1000 ms. The tick is only handled during DoEvents,
        ' which runs every 50 calls, so the counter is roughly the number of calls per second.
        stopFlag = False
        timer01 = New Timer
        AddHandler timer01.Tick, AddressOf timer01_Tick
        timer01.Interval = 1000
        timer01.Enabled = True

        While stopFlag = False
            ' i cycles from 0 to 49, so the calls sample the diagonal points (0,0) through
            ' (49,49).
            ret = js.GetColor(i, i)
            counter += 1
            i += 1
            If i >= 50 Then
                i = 0
                Application.DoEvents()
            End If
        End While

        timer01.Dispose()

        LabelDwmBench.Text = "結果：" & counter.ToString("#,##0") & "/sec"

        ButtonDwmBench.Enabled = True

    End Sub

    Private stopFlag As Boolean
    Dim timer01 As Timer
    ''' <summary>
    ''' The timer is disabled first so it cannot tick again before the loop ends and disposes it.
    ''' </summary>
    Private Sub timer01_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        timer01.Enabled = False
        stopFlag = True
    End Sub

    Private Sub CheckEmergency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEmergency.CheckedChanged
        Form1.initial.settingEmergency = CheckEmergency.Checked
    End Sub

    Private Sub ButtonGarbageCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGarbageCollection.Click
        If MessageBox.Show(Me, "ガベージコレクトを実行しますか?", Form1.APPNAME, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
            ' Generations 0, 1 and 2 are collected in turn. The label is then refreshed with
            ' GetTotalMemory(False), which does not force another collection.
            System.GC.Collect(0)
            System.GC.Collect(1)
            System.GC.Collect(2)
            LabelGarbageCollection.Text = "メモリ使用量(概算)：" & GC.GetTotalMemory(False).ToString("#,##0")
        End If
    End Sub

    Private Sub rendarLoad()
        Dim exeName As String
        Dim rendarVersion As Integer
        ' The value name is the executable path with StartupPath and one separator removed. For
        ' example, "C:\App\Foo.exe" with a startup path of "C:\App" gives "Foo.exe".
        exeName = Windows.Forms.Application.ExecutablePath.Substring(Windows.Forms.Application.StartupPath.Length + 1)

        'キーが無い場合もあるため「False」が必須
        Using key As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_DOCUMENT_COMPATIBLE_MODE", False)
            If key Is Nothing Then
                RadioRender0.Checked = True
            Else
                ' A missing value comes back as Nothing, which CInt turns into 0 and so selects
                ' RadioRender0. Any number not listed below leaves the buttons unchanged.
                rendarVersion = CInt(key.GetValue(exeName))
                If rendarVersion = 100000 Then
                    RadioRender100000.Checked = True
                ElseIf rendarVersion = 90000 Then
                    RadioRender90000.Checked = True
                ElseIf rendarVersion = 80000 Then
                    RadioRender80000.Checked = True
                ElseIf rendarVersion = 70000 Then
                    RadioRender70000.Checked = True
                ElseIf rendarVersion = 50000 Then
                    RadioRender50000.Checked = True
                ElseIf rendarVersion = 0 Then
                    RadioRender0.Checked = True
                End If
            End If
        End Using

    End Sub

    Private Sub RadioRender_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioRender90000.CheckedChanged, RadioRender70000.CheckedChanged, RadioRender50000.CheckedChanged, RadioRender80000.CheckedChanged, RadioRender100000.CheckedChanged
        Dim exeName As String
        Dim rendarVersion As Integer = 0
        Dim browserControllVersion As Integer = 0

        ' Each document mode is paired with an emulation value one tenth its size, so 80000 goes
        ' with 8000. If none of the five buttons is checked, both values stay 0 and 0 is written.
        If RadioRender100000.Checked = True Then
            rendarVersion = 100000 : browserControllVersion = 10000
        ElseIf RadioRender90000.Checked = True Then
            rendarVersion = 90000 : browserControllVersion = 9000
        ElseIf RadioRender80000.Checked = True Then
            rendarVersion = 80000 : browserControllVersion = 8000
        ElseIf RadioRender70000.Checked = True Then
            rendarVersion = 70000 : browserControllVersion = 7000
        ElseIf RadioRender50000.Checked = True Then
            rendarVersion = 50000 : browserControllVersion = 5000
        End If

        exeName = Windows.Forms.Application.ExecutablePath.Substring(Windows.Forms.Application.StartupPath.Length + 1)

        '　キーをオープン
        Using Key1 As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_DOCUMENT_COMPATIBLE_MODE")
            '　レジストリへの書き込み
            Key1.SetValue(exeName, rendarVersion)
        End Using

        ' CreateSubKey opens the key for writing, or creates it if it is absent, unlike the
        ' read-only open in rendarLoad.
        Using Key2 As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
            Key2.SetValue(exeName, browserControllVersion)
        End Using

    End Sub

    Private Sub ButtonCheckNewVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckNewVersion.Click
        Form1.vCheck.versionCheck(1)
    End Sub

    Private Sub ButtonExternalBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExternalBrowser.Click
        OpenFileDialog1.Filter = "実行ファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim browserPath As String = OpenFileDialog1.FileName
            ' The chosen file is checked again for existence, and only a path that exists is
            ' stored and displayed.
            If System.IO.File.Exists(browserPath) = True Then
                Form1.initial.settingExternalWebBrowser = browserPath
                LabelExternalWebBrowserName.Text = browserPath
            Else
                MessageBox.Show(Me, browserPath & " が見つかりません", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Private Sub RadioNewWindow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioNewWindow1.CheckedChanged, RadioNewWindow2.CheckedChanged, RadioNewWindow3.CheckedChanged, RadioNewWindow0.CheckedChanged
        ' This handler fires for the button being unchecked as well as the one being checked. The
        ' first checked button in order 0 to 3 decides the stored value.
        If RadioNewWindow0.Checked = True Then
            Form1.initial.settingExternalWebBrowserAction = 0
        ElseIf RadioNewWindow1.Checked = True Then
            Form1.initial.settingExternalWebBrowserAction = 1
        ElseIf RadioNewWindow2.Checked = True Then
            Form1.initial.settingExternalWebBrowserAction = 2
        ElseIf RadioNewWindow3.Checked = True Then
            Form1.initial.settingExternalWebBrowserAction = 3
        End If
    End Sub

End Class
