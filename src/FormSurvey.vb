' A pointer-following magnifier: a 300 ms timer repeatedly captures the screen around the cursor
' and shows it enlarged fourfold. It also reports the colour and coordinates of the pointer pixel
' and of a second probe pixel 30 pixels away in the direction picked in ComboOfs. Load starts the
' timer and closing stops it, sharing one handler delegate.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Public Class FormSurvey

    Private timer01 As New Timer
    ''' <summary>
    ''' The same delegate instance is kept so RemoveHandler detaches exactly what AddHandler
    ''' attached; relaxed delegate conversion lets the parameterless surveyMagnify serve as a Tick
    ''' handler.
    ''' </summary>
    Private timer01EventHandler As EventHandler = AddressOf surveyMagnify

    Private Sub FormSurvey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Form1.setRectangle()

        ' Index 0 puts the probe 30 pixels left of the pointer before the first tick reads it.
        ComboOfs.SelectedIndex = 0

        timer01.Interval = 300
        AddHandler timer01.Tick, timer01EventHandler
        timer01.Enabled = True

    End Sub

    Private Sub FormSurvey_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        timer01.Enabled = False
        RemoveHandler timer01.Tick, timer01EventHandler

    End Sub


    Private Sub surveyMagnify()
        Dim in_screen As Bitmap
        Dim i_x As Integer, i_y As Integer
        Dim graphic As Graphics, un_graphic As Graphics
        Dim un_wk_bitmap As Bitmap
        Dim wkScreenHwnd As ScreenHwnd
        Dim color10 As Integer
        Dim ofsx As Integer, ofsy As Integer

        ' Stopping the timer during the work means the next 300 ms interval is counted from the
        ' end of this tick.
        timer01.Enabled = False

        ' 仮想スクリーンサイズ(巨大化処理時のオリジナルサイズ)
        in_screen = New Bitmap(76, 76)
        graphic = Graphics.FromImage(in_screen)

        un_wk_bitmap = New Bitmap(304, 304)
        un_graphic = Graphics.FromImage(un_wk_bitmap)

        i_x = System.Windows.Forms.Cursor.Position.X
        i_y = System.Windows.Forms.Cursor.Position.Y

        ' Grabs a 76x76 block centred on the pointer. Drawn at 304x304, each screen pixel becomes
        ' a 4x4 block, so the pointer pixel lands near display offset 152. Only the part on the
        ' screen is copied, at its own place; the rest stays empty.
        Dim block As Rectangle = Rectangle.Intersect(New Rectangle(i_x - 38, i_y - 38, 76, 76), SystemInformation.VirtualScreen)
        graphic.CopyFromScreen(block.X, block.Y, block.X - (i_x - 38), block.Y - (i_y - 38), block.Size)

        graphic.Dispose()

        '拡大描画
        un_graphic.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
        '拡大
        un_graphic.DrawImage(in_screen, 0, 0, 304, 304)
        un_graphic.DrawRectangle(Pens.Red, 149, 149, 5, 5)
        ' Each probe marker sits 30 screen pixels, or 120 display pixels, from the red one: for
        ' index 0, 149 − 120 = 29.
        Select Case ComboOfs.SelectedIndex
            Case 0
                un_graphic.DrawRectangle(Pens.Blue, 29, 149, 5, 5)
                ofsx = -30 : ofsy = 0
            Case 1
                un_graphic.DrawRectangle(Pens.Blue, 149, 29, 5, 5)
                ofsx = 0 : ofsy = -30
            Case 2
                un_graphic.DrawRectangle(Pens.Blue, 269, 149, 5, 5)
                ofsx = 30 : ofsy = 0
            Case 3
                un_graphic.DrawRectangle(Pens.Blue, 149, 269, 5, 5)
                ofsx = 0 : ofsy = 30
        End Select

        un_graphic.Dispose()

        in_screen.Dispose()

        ' The picture of the last tick is freed as this one takes its place.
        If PictureMagnify.Image IsNot Nothing Then PictureMagnify.Image.Dispose()
        PictureMagnify.Image = un_wk_bitmap

        wkScreenHwnd = New ScreenHwnd
        color10 = wkScreenHwnd.GetColor(i_x, i_y)

        ' Bytes 2, 1 and 0 of the value are each printed as two hex digits, so &H102030 shows as
        ' "&H102030".
        LabelColor.Text = "&H" & ((color10 >> 16) And 255).ToString("X2") & ((color10 >> 8) And 255).ToString("X2") & (color10 And 255).ToString("X2")

        LabelBrowserLeft.Text = (i_x - ScreenHwnd.e___screenHwnd_left).ToString
        LabelBrowserTop.Text = (i_y - ScreenHwnd.e___screenHwnd_top).ToString
        ' Distances to the right and bottom fields come out negative while the pointer is before
        ' them: pointer x 500 against a right of 800 shows −300.
        LabelBrowserRight.Text = (i_x - ScreenHwnd.e___screenHwnd_right).ToString
        LabelBrowserBottom.Text = (i_y - ScreenHwnd.e___screenHwnd_bottom).ToString

        LabelScreenLeft.Text = (i_x).ToString
        LabelScreenTop.Text = (i_y).ToString


        ' The probe's figures reuse ofsx and ofsy, so they always match the marker drawn above.
        color10 = wkScreenHwnd.GetColor(i_x + ofsx, i_y + ofsy)
        LabelColorOfs.Text = "&H" & ((color10 >> 16) And 255).ToString("X2") & ((color10 >> 8) And 255).ToString("X2") & (color10 And 255).ToString("X2")

        LabelBrowserLeftOfs.Text = (i_x - ScreenHwnd.e___screenHwnd_left + ofsx).ToString
        LabelBrowserTopOfs.Text = (i_y - ScreenHwnd.e___screenHwnd_top + ofsy).ToString
        LabelBrowserRightOfs.Text = (i_x - ScreenHwnd.e___screenHwnd_right + ofsx).ToString
        LabelBrowserBottomOfs.Text = (i_y - ScreenHwnd.e___screenHwnd_bottom + ofsy).ToString

        LabelScreenLeftOfs.Text = (i_x + ofsx).ToString
        LabelScreenTopOfs.Text = (i_y + ofsy).ToString

        timer01.Enabled = True
    End Sub

End Class
