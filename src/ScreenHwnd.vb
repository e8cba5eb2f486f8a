''' <summary>
''' The screen: the browser's screen rectangle, the mouse cursor and the colour of a screen pixel.
''' </summary>
Public Class ScreenHwnd
    ''' <summary>
    ''' The browser's screen rectangle, written by Form1.setRectangle.
    ''' </summary>
    Public Shared e___screenHwnd_left As Integer
    Public Shared e___screenHwnd_top As Integer
    Public Shared e___screenHwnd_right As Integer
    Public Shared e___screenHwnd_bottom As Integer
    Private e_storePoint As Point

    'マウスカーソルの位置を記憶する
    Public Sub mStore()
        e_storePoint = Cursor.Position
    End Sub

    'マウスカーソルを移動する
    Public Sub mPosition(ByVal x As Integer, ByVal y As Integer)
        Cursor.Position = New Point(x, y)
    End Sub

    'マウスカーソルの位置を戻す
    Public Sub mRestore()
        Cursor.Position = e_storePoint
    End Sub

    ''' <summary>
    ''' The colour of the screen pixel at (x, y) with red in the low byte: R + G * 256 + B * 65536;
    ''' 0 for a point off the screen.
    ''' </summary>
    Public Function GetColor(ByVal x As Integer, ByVal y As Integer) As Integer
        Using bmp As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(bmp)
                If SystemInformation.VirtualScreen.Contains(x, y) Then g.CopyFromScreen(x, y, 0, 0, New Size(1, 1))
            End Using
            Dim c As Color = bmp.GetPixel(0, 0)
            Return c.R + c.G * 256 + c.B * 65536
        End Using
    End Function

End Class
