''' <summary>
''' Builds a timer toolbar at run time and, every 500 ms, counts down to a chosen start time and
''' stop time, running Form1's exec or stop button handler when an armed time passes. The
''' constructor creates two drop-down buttons, each holding an arming checkbox, a date picker, a
''' time picker and a countdown label, plus a close button, and joins the strip after Form1's
''' toolbars. timer01_tick turns each picker pair into seconds, shows remaining or elapsed time, and
''' clears a checkbox when it fires so each arming fires once. ddButtonExit_Click, after
''' confirmation, stops the timer, detaches handlers and disposes the strip.
''' </summary>
Public Class C_timerTB

    Private ToolStripContainer1 As ToolStripContainer
    Private ToolStripTimer As ToolStrip
    Private ddButtonStart As ToolStripDropDownButton
    Private ddItemCheckExec As CheckBox
    Private ddItemDatePickerStart As DateTimePicker
    Private ddItemTimePickerStart As DateTimePicker
    Private ddItemLabelStart As ToolStripLabel
    Private ddButtonStop As ToolStripDropDownButton
    Private ddItemCheckStop As CheckBox
    Private ddItemDatePickerStop As DateTimePicker
    Private ddItemTimePickerStop As DateTimePicker
    Private ddItemLabelStop As ToolStripLabel
    Private ddbuttonExit As ToolStripButton
    ''' <summary>
    ''' The tick and exit handlers are held in fields so ddButtonExit_Click removes the same
    ''' delegates that were added; relaxed delegate conversion lets these parameterless subs act as
    ''' EventHandler.
    ''' </summary>
    Private timer01 As New Timer '0.5秒毎処理用
    'Tick イベントハンドラ
    Private timer01EventHandler As New EventHandler(AddressOf timer01_tick)
    '終了押下時ハンドラ
    Private ddButtonExitEventHandler As New EventHandler(AddressOf ddButtonExit_Click)

    ''' <summary>
    ''' クラスの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub New(ByVal ToolStripC As ToolStripContainer)

        '先に渡しておく
        ToolStripContainer1 = ToolStripC

        'ToolStripTimer ToolStripを新規作成
        Me.ToolStripTimer = New ToolStrip

        'ドロップダウンボタン開始を作る
        ddButtonStart = New ToolStripDropDownButton("", New Bitmap(Me.GetType(), "timerOn.png"))
        ddButtonStart.ToolTipText = "アドインプログラムの開始日時を設定します"

        'ドロップダウンボタン開始押下時アイテムを追加

        'Dimスコープを広げる為にあらかじめまとめて記述する。multi-line
        Dim ddmenustart As ToolStripDropDownMenu
        Dim ddcontrolhostCheckExec As ToolStripControlHost
        Dim ddcontrolhostDatePickerStart As ToolStripControlHost
        Dim ddcontrolhostTimePickerStart As ToolStripControlHost
        Dim ddmenustop As ToolStripDropDownMenu
        Dim ddcontrolhostCheckStop As ToolStripControlHost
        Dim ddcontrolhostDatePickerStop As ToolStripControlHost
        Dim ddcontrolhostTimePickerStop As ToolStripControlHost

        '開始ドロップダウンドメニュー作成
        ddmenustart = New ToolStripDropDownMenu
        ' Assigning the menu to DropDown makes the button open it on click; the hosted controls
        ' below become its items.
        ddButtonStart.DropDown = ddmenustart

        '開始メニュー実行チェックボックスおよび項目ホスト
        ddItemCheckExec = New CheckBox
        ddItemCheckExec.Text = "実行"
        ddItemCheckExec.BackColor = Color.Transparent
        ' ToolStripControlHost wraps an ordinary control so it can sit inside a ToolStrip menu.
        ddcontrolhostCheckExec = New ToolStripControlHost(ddItemCheckExec)
        ddmenustart.Items.Add(ddcontrolhostCheckExec)

        '開始用　日付ピッカーおよび項目ホスト
        ddItemDatePickerStart = New DateTimePicker
        ddItemDatePickerStart.Format = DateTimePickerFormat.Custom
        ' Only the date is shown, because timer01_tick takes whole days from this picker and
        ' ignores its time of day.
        ddItemDatePickerStart.CustomFormat = "yyyy年MM月dd日(ddd)"
        ddcontrolhostDatePickerStart = New ToolStripControlHost(ddItemDatePickerStart)
        ddmenustart.Items.Add(ddcontrolhostDatePickerStart)

        '開始用　時刻ピッカーおよび項目ホスト
        ddItemTimePickerStart = New DateTimePicker
        ddItemTimePickerStart.Format = DateTimePickerFormat.Custom
        ddItemTimePickerStart.CustomFormat = "HH時mm分ss秒"
        ' ShowUpDown replaces the calendar with spin buttons; timer01_tick uses only the time of
        ' day from this picker.
        ddItemTimePickerStart.ShowUpDown = True
        ddcontrolhostTimePickerStart = New ToolStripControlHost(ddItemTimePickerStart)
        ddmenustart.Items.Add(ddcontrolhostTimePickerStart)

        '開始用　差分ラベル
        ddItemLabelStart = New ToolStripLabel("00時間00分00秒後")
        ddmenustart.Items.Add(ddItemLabelStart)

        'ツールバーにも加える
        ToolStripTimer.Items.Add(ddButtonStart)


        'ddbuttonStopボタン作成 
        ddButtonStop = New ToolStripDropDownButton("", New Bitmap(Me.GetType(), "timerOff.png"))
        ddButtonStop.ToolTipText = "アドインプログラムの停止日時を設定します"

        'ドロップダウンボタン停止を作る
        '停止ドロップダウンドメニュー作成
        ddmenustop = New ToolStripDropDownMenu
        ddButtonStop.DropDown = ddmenustop

        '停止メニュー実行チェックボックスおよび項目ホスト
        ddItemCheckStop = New CheckBox
        ddItemCheckStop.Text = "停止"
        ddItemCheckStop.BackColor = Color.Transparent
        ddcontrolhostCheckStop = New ToolStripControlHost(ddItemCheckStop)
        ddmenustop.Items.Add(ddcontrolhostCheckStop)

        '停止用　日付ピッカーおよび項目ホスト
        ddItemDatePickerStop = New DateTimePicker
        ddItemDatePickerStop.Format = DateTimePickerFormat.Custom
        ddItemDatePickerStop.CustomFormat = "yyyy年MM月dd日(ddd)"
        ddcontrolhostDatePickerStop = New ToolStripControlHost(ddItemDatePickerStop)
        ddmenustop.Items.Add(ddcontrolhostDatePickerStop)

        '停止用　時刻ピッカーおよび項目ホスト
        ddItemTimePickerStop = New DateTimePicker
        ddItemTimePickerStop.Format = DateTimePickerFormat.Custom
        ddItemTimePickerStop.CustomFormat = "HH時mm分ss秒"
        ddItemTimePickerStop.ShowUpDown = True
        ddcontrolhostTimePickerStop = New ToolStripControlHost(ddItemTimePickerStop)
        ddmenustop.Items.Add(ddcontrolhostTimePickerStop)

        '停止用　差分ラベル
        ddItemLabelStop = New ToolStripLabel("00時間00分00秒後")
        ddmenustop.Items.Add(ddItemLabelStop)

        'ツールバーにも加える
        ToolStripTimer.Items.Add(ddButtonStop)

        'ddbuttonExitボタン作成 
        ddbuttonExit = New ToolStripButton("×")
        ToolStripTimer.Items.Add(ddbuttonExit)

        ' Join places the strip in row 0 of the top panel at the x offset computed from the widths
        ' of Form1's toolbars, so it appears after them.
        ToolStripContainer1.TopToolStripPanel.Join(ToolStripTimer, getToolStripLocation(), 0)

        '終了用イベントハンドラ設定
        AddHandler ddbuttonExit.Click, ddButtonExitEventHandler
        '時間表示ため、0.5秒間隔にキック　(00時間00分00秒後)

        Me.timer01.Interval = 500 '0.5秒毎処理
        AddHandler timer01.Tick, timer01EventHandler 'Tick イベントハンドラを設定
        ' Enabling starts the 500 ms ticks that refresh both countdowns and fire the armed
        ' actions.
        Me.timer01.Enabled = True

    End Sub

    '終了押下時処理
    Private Sub ddButtonExit_Click()
        ' Button2 makes No the default, so pressing Enter keeps the timer.
        If MessageBox.Show("タイマーを終了しますか?", Form1.APPNAME, _
        System.Windows.Forms.MessageBoxButtons.YesNo, _
                   System.Windows.Forms.MessageBoxIcon.Question, _
                   System.Windows.Forms.MessageBoxDefaultButton.Button2) _
                   <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        'イベントハンドラ削除
        RemoveHandler ddbuttonExit.Click, ddButtonExitEventHandler
        'タイマハンドラ停止
        Me.timer01.Enabled = False
        'Tick イベントハンドラ削除
        RemoveHandler timer01.Tick, timer01EventHandler

        'ツールストリップコンテナからToolStripTimerを外す
        ToolStripContainer1.TopToolStripPanel.Controls.Remove(Me.ToolStripTimer)
        ' The timer was stopped and its handler removed above, so no later tick writes to the
        ' disposed items.
        ToolStripTimer.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the sum of the widths of ToolStrip1 and, when present, ToolStrip2 and ToolStrip3,
    ''' plus a 3-pixel gap; for widths 200 and 150 with ToolStrip3 absent it returns 353.
    ''' </summary>
    Private Function getToolStripLocation() As Integer

        '現在のツールバーの幅の総計を取得し、その後ろに配置する
        Dim tscwid As Integer = Form1.ToolStrip1.Width
        If Form1.ToolStrip2 IsNot Nothing Then
            tscwid += Form1.ToolStrip2.Width
        End If
        If Form1.ToolStrip3 IsNot Nothing Then
            tscwid += Form1.ToolStrip3.Width
        End If
        Return tscwid + 3
    End Function

    Private Sub timer01_tick()
        '0.5秒毎の処理
        '開始時間設定処理
        Dim retstr As String
        Dim Secondsstart As Long
        Dim Secondsstopt As Long

        'まず、ピッカーの年日部分をビット上で整数化し、
        '次のピッカー時刻部分をビット上で整数化。
        'それらを足し込むことにより最終的な秒数に換算する。

        Dim paramstart As Long, paramstart0 As Long, paramstart1 As Long
        Dim paramstop As Long, paramstop0 As Long, paramstop1 As Long

        ' Ticks divided by TicksPerSecond gives seconds since 0001-01-01; dividing by 86400,
        ' flooring with Int and multiplying back gives the midnight of the picked date, so a value
        ' at 10:30 on a day yields that day's 00:00 in seconds.
        paramstart0 = Int(Me.ddItemDatePickerStart.Value.Ticks / _
                          TimeSpan.TicksPerSecond / 86400) * 86400
        ' The division binds tighter than Mod, so this is the second of the day from the time
        ' picker, e.g. 13:05:20 gives 47120; its date is discarded.
        paramstart1 = Me.ddItemTimePickerStart.Value.Ticks / _
                        TimeSpan.TicksPerSecond Mod 86400
        paramstart = paramstart0 + paramstart1

        ' Target minus the current whole second: positive means the start still lies ahead.
        Secondsstart = paramstart - Int(System.DateTime.Now.Ticks / TimeSpan.TicksPerSecond)

        If Secondsstart > 0 Then
            ddItemLabelStart.ForeColor = System.Drawing.Color.Black
            retstr = ""
        Else
            ' Zero or less means the time has passed: the label turns red and shows the elapsed
            ' time with a leading minus.
            Secondsstart = Math.Abs(Secondsstart)
            ddItemLabelStart.ForeColor = System.Drawing.Color.Red
            retstr = "-"
            ' Firing clears the checkbox, so later ticks, which still see a past time, do not
            ' start the add-in again.
            If ddItemCheckExec.Checked = True Then
                ddItemCheckExec.Checked = False
                ddButtonStart.Text = ""
                ' addinStart queues Form1.ToolStripButtonExec_Click with BeginInvoke, so this tick
                ' returns first and the timer keeps running while the add-in works.
                addinStart() '実行！
            End If
        End If

        ' Hours are not wrapped at 24: 3725 seconds reads 1時間2分5秒後 and 90000 reads 25時間0分0秒後.
        retstr = retstr + _
                 Math.Floor(Secondsstart / 3600).ToString + "時間" + _
                 (Math.Floor(Secondsstart / 60) Mod 60).ToString + "分" + _
                 (Secondsstart Mod 60).ToString + "秒後"

        ddItemLabelStart.Text = retstr

        If ddItemCheckExec.Checked = True Then
            ' The button shows the countdown only while the start is armed.
            ddButtonStart.Text = retstr
        Else
            ddButtonStart.Text = ""
        End If


        '停止時間設定処理
        paramstop0 = Int(Me.ddItemDatePickerStop.Value.Ticks / _
                          TimeSpan.TicksPerSecond / 86400) * 86400
        ' The stop time is combined the same way as the start: midnight of the picked date plus
        ' the second of the day from the time picker.
        paramstop1 = Me.ddItemTimePickerStop.Value.Ticks / _
                        TimeSpan.TicksPerSecond Mod 86400
        paramstop = paramstop0 + paramstop1

        Secondsstopt = paramstop - Int(System.DateTime.Now.Ticks / TimeSpan.TicksPerSecond)
        If Secondsstopt > 0 Then
            ddItemLabelStop.ForeColor = System.Drawing.Color.Black
            retstr = ""
        Else
            Secondsstopt = Math.Abs(Secondsstopt)
            ddItemLabelStop.ForeColor = System.Drawing.Color.Red
            retstr = "-"
            ' Same once-only rule as the start: clearing the checkbox before addinStop keeps the
            ' stop handler from being queued on every later tick.
            If ddItemCheckStop.Checked = True Then
                ddItemCheckStop.Checked = False
                ddButtonStop.Text = ""
                addinStop() '実行！
            End If

        End If

        retstr = retstr + _
                 Math.Floor(Secondsstopt / 3600).ToString + "時間" + _
                 (Math.Floor(Secondsstopt / 60) Mod 60).ToString + "分" + _
                 (Secondsstopt Mod 60).ToString + "秒後"

        ddItemLabelStop.Text = retstr

        If ddItemCheckStop.Checked = True Then
            ddButtonStop.Text = retstr
        Else
            ddButtonStop.Text = ""
        End If


    End Sub

    'addinの実行処理
    Private Sub addinStart()
        'ボタン処理とまとめる。キューに入れてTickを返し、アドイン実行中もタイマーを動かす
        Form1.BeginInvoke(Sub() Form1.ToolStripButtonExec_Click(Nothing, Nothing))
    End Sub

    'addinの中止処理
    Private Sub addinStop()
        'ボタン処理とまとめる
        Form1.BeginInvoke(Sub() Form1.ToolStripButtonStop_Click(Nothing, Nothing))
    End Sub

End Class
