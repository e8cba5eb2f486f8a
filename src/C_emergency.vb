''' <summary>
''' 緊急避難システム
''' </summary>
Public Class C_emergency
    ''' <summary>
    ''' Counts consecutive one-second ticks on which Shift, Ctrl and Alt are all held; any tick
    ''' without all three resets it to 0.
    ''' </summary>
    Private emergencyPressCount As Integer

    ''' <summary>
    ''' Leaves the timer stopped until EmergencySet(True) is called.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(flag As Boolean)
        EmergencySet(flag)
    End Sub

    ''' <summary>
    ''' 緊急避難システムのイネーブル処理
    ''' </summary>
    ''' <param name="flag">true:イネーブル false:ディスエーブル</param>
    ''' <remarks>Shift Ctrl Alt キーを3つ同時押しで緊急避難する</remarks>
    Public Sub EmergencySet(flag As Boolean)
        ' タイマーをセットする
        If flag Then
            ' カウントを初期化
            emergencyPressCount = 0
            ' タイマーイベントをセット
            RemoveHandler timer01.Tick, AddressOf timer01_Tick
            ' Removing the handler first keeps repeated enabling from attaching it twice.
            AddHandler timer01.Tick, AddressOf timer01_Tick
            ' インターバルをセット
            timer01.Interval = 1000
            ' タイマースタート
            timer01.Enabled = True
        Else
            RemoveHandler timer01.Tick, AddressOf timer01_Tick
            ' タイマーストップ
            timer01.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so the timer already exists when
    ''' New(flag) calls EmergencySet.
    ''' </summary>
    Private timer01 As New Timer

    ' タイマーに追加
    Private Sub timer01_Tick(sender As Object, e As EventArgs)
        ' ShiftCtrlAltが2秒以上同時に押されている場合は緊急避難する
        If My.Computer.Keyboard.ShiftKeyDown AndAlso My.Computer.Keyboard.CtrlKeyDown AndAlso My.Computer.Keyboard.AltKeyDown Then
            emergencyPressCount += 1
        Else
            emergencyPressCount = 0
            Exit Sub
        End If
        ' 2秒以上押されている場合中止ボタンの処理をする
        If emergencyPressCount >= 2 Then
            EmergencySet(False)
            Form1.ToolStripButtonStop_Click(Nothing, Nothing)
        End If
    End Sub

End Class
