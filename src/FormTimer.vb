''' <summary>
''' Shows a live countdown to a chosen start time and a chosen stop time, and once either passes it
''' runs the matching Form1 command if its box is ticked. A timer set up on load calls the tick
''' every 500 ms until closing begins. Each tick rebuilds both targets from the date and time
''' pickers, compares them with the clock in whole seconds and refreshes both labels.
''' </summary>
Public Class FormTimer
    Private timer01 As New Timer()
    Private timer01EventHandler As EventHandler = AddressOf timer01_tick
    ''' <summary>
    ''' Starts True. Load copies it into the checkbox, and each change of the box stores it and sets
    ''' the window's TopMost.
    ''' </summary>
    Private topmostFlag As Boolean = True

    Private Sub FormTimer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckTopMost.Checked = topmostFlag
        timer01.Interval = 500
        AddHandler timer01.Tick, timer01EventHandler
        timer01.Enabled = True
    End Sub

    Private Sub FormTimer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        timer01.Enabled = False
    End Sub

    Private Sub CheckTopMost_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckTopMost.CheckedChanged
        topmostFlag = CheckTopMost.Checked
        Me.TopMost = topmostFlag
    End Sub

    Private Sub timer01_tick()
        Dim startUnixTime As Long, startTime As Long, startTotal As Long
        ' Keeps only the calendar day from the date picker: its seconds are floored to a multiple
        ' of 86400, so any time of day on that date falls back to midnight.
        startUnixTime = Math.Floor(DatePickerStart.Value.Ticks / TimeSpan.TicksPerSecond / 86400) * 86400
        ' Keeps only the time of day from the time picker as seconds modulo 86400, for example
        ' 37800 for 10:30:00, so its own date is ignored.
        startTime = TimePickerStart.Value.Ticks / TimeSpan.TicksPerSecond Mod 86400
        startTotal = startUnixTime + startTime
        Dim difference As Long, sign As String
        ' Seconds left until the start. The clock is floored to whole seconds on the same DateTime
        ' tick scale as the pickers.
        difference = startTotal - CLng(Math.Floor(DateTime.Now.Ticks / TimeSpan.TicksPerSecond))
        If difference > 0 Then
            LabelRemainStart.ForeColor = System.Drawing.Color.Black
            sign = ""
        Else
            difference = Math.Abs(difference)
            LabelRemainStart.ForeColor = System.Drawing.Color.Red
            sign = "-"
            ' The box is cleared before the call, so later ticks, which still see a past target,
            ' skip the add-in and it runs once.
            If CheckStart.Checked Then
                CheckStart.Checked = False
                addinStart()
            End If
        End If
        ' Splits the seconds into hours, minutes and seconds. For example, 3725 gives 1, 2 and 5,
        ' and a target 3725 seconds in the past shows the same parts after a minus sign.
        LabelRemainStart.Text = sign + Math.Floor(difference / 3600).ToString() + "時間" + (Math.Floor(difference / 60) Mod 60).ToString() + "分" + (difference Mod 60).ToString() + "秒後"

        Dim stopUnixTime As Long, stopTime As Long, stopTotal As Long
        ' Same day-plus-time composition as the start, taken from the stop pickers.
        stopUnixTime = Math.Floor(DatePickerStop.Value.Ticks / TimeSpan.TicksPerSecond / 86400) * 86400
        stopTime = TimePickerStop.Value.Ticks / TimeSpan.TicksPerSecond Mod 86400
        stopTotal = stopUnixTime + stopTime
        difference = stopTotal - CLng(Math.Floor(DateTime.Now.Ticks / TimeSpan.TicksPerSecond))
        If difference > 0 Then
            LabelRemainStop.ForeColor = System.Drawing.Color.Black
            sign = ""
        Else
            difference = Math.Abs(difference)
            LabelRemainStop.ForeColor = System.Drawing.Color.Red
            sign = "-"
            If CheckStop.Checked Then
                CheckStop.Checked = False
                addinStop()
            End If
        End If
        LabelRemainStop.Text = sign + Math.Floor(difference / 3600).ToString() + "時間" + (Math.Floor(difference / 60) Mod 60).ToString() + "分" + (difference Mod 60).ToString() + "秒後"
    End Sub

    Private Sub addinStart()
        ' Handlers receive Nothing for sender and e, so they must not use them. Start and stop are
        ' queued in turn, so the tick returns and the timer goes on ticking while the add-in runs.
        BeginInvoke(Sub() Form1.ToolStripButtonExec_Click(Nothing, Nothing))
    End Sub

    Private Sub addinStop()
        BeginInvoke(Sub() Form1.ToolStripButtonStop_Click(Nothing, Nothing))
    End Sub

End Class
