''' <summary>
''' Checks that the timer window and the timer toolbar start an add-in at one time and stop it at a
''' later one, each exactly once, and that holding Shift, Ctrl and Alt stops a running add-in.
''' SetTime writes one moment into a date picker and a time picker, TimerWindowSet and the toolbar
''' test set start 3 s and stop 6 s ahead, and Counting spots the countdown text while it runs.
''' StartedAndStoppedOnce then waits for the add-in log to show one start and one stop and checks
''' that nothing follows. The last test also shows that with CheckEmergency ticked, holding the keys
''' leaves a new run going.
''' </summary>
<Collection("App")>
Public Class TimerTests

    ''' <summary>
    ''' Sets a picker pair to a time seconds from now.
    ''' </summary>
    Private Shared Sub SetTime(ByVal datePicker As DateTimePicker, ByVal timePicker As DateTimePicker, ByVal seconds As Integer)
        ' One DateTime feeds both pickers, so the date and time parts come from the same moment.
        Dim t As DateTime = DateTime.Now.AddSeconds(seconds)
        datePicker.Value = t
        timePicker.Value = t
    End Sub

    Private Shared Function Counting(ByVal label As String) As Boolean
        ' Matches a countdown of 1 to 4 seconds left; with the start 3 s ahead this can only be
        ' seen before the start fires.
        Return Text.RegularExpressions.Regex.IsMatch(label, "^0時間0分[1-4]秒後$")
    End Function

    ''' <summary>
    ''' Waits until the add-in has started and stopped, and a second later has done nothing more.
    ''' </summary>
    Private Shared Sub StartedAndStoppedOnce(ByVal file As String)
        WaitUntil(Function() AddInTests.ReadLog(file) = "start;stop;")
        ' After the pair appears, a second wait catches any extra start or stop.
        Threading.Thread.Sleep(1000)
        Assert.Equal("start;stop;", AddInTests.ReadLog(file))
    End Sub

    ''' <summary>
    ''' Opens the timer window with 実行 ticked for 3 s from now and 停止 for 6 s.
    ''' </summary>
    Private Shared Function TimerWindowSet() As FormTimer
        UI(Sub() Main.ToolStripMenuItemTimer.PerformClick())
        Dim timer As FormTimer = Shown(Of FormTimer)()
        UI(Sub()
               SetTime(timer.DatePickerStart, timer.TimePickerStart, 3)
               SetTime(timer.DatePickerStop, timer.TimePickerStop, 6)
               timer.CheckStart.Checked = True
               timer.CheckStop.Checked = True
           End Sub)
        Return timer
    End Function

    <Fact>
    Public Sub TimerWindowStartsAndStopsTheAddInOnceEach()
        Dim file As String = AddInTests.Mark("timer.log")
        AddInTests.Ready("timer.txt", AddInTests.QuickAddIn(file))
        Dim timer As FormTimer = TimerWindowSet()
        ' While counting down, the start label is black.
        WaitUI(Function() Counting(timer.LabelRemainStart.Text) AndAlso timer.LabelRemainStart.ForeColor = Color.Black)
        StartedAndStoppedOnce(file)
        UI(Sub()
               ' Once both times pass, the start countdown is negative, the stop label is red and
               ' both boxes are cleared, so neither fires again.
               Assert.StartsWith("-", timer.LabelRemainStart.Text)
               Assert.Equal(Color.Red, timer.LabelRemainStop.ForeColor)
               Assert.False(timer.CheckStart.Checked)
               Assert.False(timer.CheckStop.Checked)
               timer.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub TimerWindowStopsAnAddInThatRunsUntilStopped()
        Dim file As String = AddInTests.Mark("timerrun.log")
        AddInTests.Ready("timerrun.txt", AddInTests.LoggingAddIn(file))
        Dim timer As FormTimer = TimerWindowSet()
        ' LoggingAddIn runs until stopped, so this log shows that the stop time ended it.
        WaitUntil(Function() AddInTests.ReadLog(file) = "load;start;stop;waited short True;")
        UI(Sub() timer.Close())
    End Sub

    <Fact>
    Public Sub TimerToolbarStartsAndStopsTheAddInAndClosesAfterAsking()
        Dim file As String = AddInTests.Mark("timertb.log")
        AddInTests.Ready("timertb.txt", AddInTests.QuickAddIn(file))
        UI(Sub() Main.ToolStripMenuItemTimerTB.PerformClick())
        ' Last picks the newest three-item toolbar whose first button has the start tooltip, which
        ' is the one the menu item just added.
        Dim bar As ToolStrip = UI(Function() Main.ToolStripContainer1.TopToolStripPanel.Controls.OfType(Of ToolStrip).Last(Function(t) t.Items.Count = 3 AndAlso t.Items(0).ToolTipText = "アドインプログラムの開始日時を設定します"))
        Dim start As ToolStripItemCollection = UI(Function() CType(bar.Items(0), ToolStripDropDownButton).DropDown.Items)
        Dim [stop] As ToolStripItemCollection = UI(Function() CType(bar.Items(1), ToolStripDropDownButton).DropDown.Items)
        UI(Sub()
               ' In each drop-down, item 0 hosts the check box, items 1 and 2 the date and time
               ' pickers, and item 3 shows the remaining time.
               SetTime(CType(start(1), ToolStripControlHost).Control, CType(start(2), ToolStripControlHost).Control, 3)
               SetTime(CType([stop](1), ToolStripControlHost).Control, CType([stop](2), ToolStripControlHost).Control, 6)
               CType(CType(start(0), ToolStripControlHost).Control, CheckBox).Checked = True
               CType(CType([stop](0), ToolStripControlHost).Control, CheckBox).Checked = True
           End Sub)
        ' The countdown must show on the button and in the drop-down's item 3 alike.
        WaitUI(Function() Counting(bar.Items(0).Text) AndAlso start(3).Text = bar.Items(0).Text)
        StartedAndStoppedOnce(file)
        UI(Sub()
               Assert.StartsWith("-", start(3).Text)
               ' Both button texts are cleared once start and stop have fired.
               Assert.Equal("", bar.Items(0).Text)
               Assert.Equal("", bar.Items(1).Text)
           End Sub)

        ' The third button closes the toolbar after a question, and CloseAfterAsking returns the
        ' question's text.
        Assert.Equal("タイマーを終了しますか?", CloseAfterAsking(bar, bar.Items(2)))
    End Sub

    <Fact>
    Public Sub HoldingShiftCtrlAltStopsTheRunningAddIn()
        Dim file As String = AddInTests.Mark("emergency.log")
        AddInTests.Ready("emergency.txt", AddInTests.LoggingAddIn(file))
        AddInTests.Execute()
        WaitUntil(Function() AddInTests.ReadLog(file) = "load;start;")
        ' The main window gets focus so the held keys reach it.
        Xdotool("windowfocus --sync " & UI(Function() Main.Handle.ToInt64()))
        Xdotool("keydown shift ctrl alt")
        Try
            WaitUntil(Function() AddInTests.ReadLog(file) = "load;start;stop;waited short True;")
        Finally
            Xdotool("keyup shift ctrl alt")
        End Try

        ' A run ended with 停止 leaves no watch behind: with the setting ticked, holding the keys
        ' stops nothing.
        AddInTests.Execute()
        ' A second run is started and then ended with AddInTests.Stop.
        WaitUntil(Function() AddInTests.ReadLog(file).EndsWith("True;start;"))
        AddInTests.Stop()
        Dim settings As FormSetting = SettingsTests.OpenSettings()
        settings.Invoke(Sub() settings.CheckEmergency.Checked = True)
        SettingsTests.CloseDialog(settings)
        Try
            AddInTests.Execute()
            WaitUntil(Function() AddInTests.ReadLog(file).EndsWith("True;start;"))
            Xdotool("windowfocus --sync " & UI(Function() Main.Handle.ToInt64()))
            Xdotool("keydown shift ctrl alt")
            Threading.Thread.Sleep(3000)
            Xdotool("keyup shift ctrl alt")
            ' With the setting ticked, three seconds of held keys must leave the add-in running.
            Assert.EndsWith("True;start;", AddInTests.ReadLog(file))
            AddInTests.Stop()
        Finally
            ' The setting is unticked even on failure, so later tests keep the key watch.
            settings = SettingsTests.OpenSettings()
            settings.Invoke(Sub() settings.CheckEmergency.Checked = False)
            SettingsTests.CloseDialog(settings)
        End Try
    End Sub

End Class
