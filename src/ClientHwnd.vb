''' <summary>
''' The window under the mouse cursor when it is made, or the screen itself where no window of the
''' program is there. Text and keys are given to that window as character and key messages.
''' </summary>
Public Class ClientHwnd
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_KEYUP As Integer = &H101
    Private Const WM_CHAR As Integer = &H102
    Private e_control As Control

    Public Sub New()
        Dim p As Point = Cursor.Position
        ' Where several visible forms contain the cursor, the last one in OpenForms is kept, which
        ' need not be the topmost; with none, e_control stays Nothing and the screen is used.
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Bounds.Contains(p) Then e_control = f
        Next
        '一番奥のコントロールまでたどる
        Dim child As Control = e_control
        ' Descends through GetChildAtPoint, skipping invisible children, until no child lies under
        ' the point, so e_control ends on the deepest control there.
        While child IsNot Nothing
            e_control = child
            child = e_control.GetChildAtPoint(e_control.PointToClient(p), GetChildAtPointSkip.Invisible)
        End While
    End Sub

    Private ReadOnly Property ClientBounds() As Rectangle
        Get
            If e_control Is Nothing Then Return Screen.PrimaryScreen.Bounds
            Return e_control.RectangleToScreen(e_control.ClientRectangle)
        End Get
    End Property

    Public ReadOnly Property Left() As Integer
        Get
            Return ClientBounds.Left
        End Get
    End Property

    Public ReadOnly Property Top() As Integer
        Get
            Return ClientBounds.Top
        End Get
    End Property

    Public ReadOnly Property Right() As Integer
        Get
            Return ClientBounds.Right
        End Get
    End Property

    Public ReadOnly Property Bottom() As Integer
        Get
            Return ClientBounds.Bottom
        End Get
    End Property

    ''' <summary>
    ''' This is a width, not a screen edge: a client area at screen x 100 that is 800 wide gives
    ''' Right 900 and RightClient 800.
    ''' </summary>
    Public ReadOnly Property RightClient() As Integer
        Get
            Return ClientBounds.Width
        End Get
    End Property

    Public ReadOnly Property BottomClient() As Integer
        Get
            Return ClientBounds.Height
        End Get
    End Property

    '文字列を文字入力として送る
    Public Sub PostText(ByVal str As String)
        ' Each UTF-16 code unit goes as one WM_CHAR, so a character outside the Basic Multilingual
        ' Plane goes as two surrogate messages.
        For Each c As Char In str
            post(WM_CHAR, AscW(c))
        Next
    End Sub

    'キーを押して離す(13:Enter)
    Public Sub PostKey(ByVal code As Integer)
        post(WM_KEYDOWN, code)
        post(WM_KEYUP, code)
    End Sub

    Private Sub post(ByVal msg As Integer, ByVal wParam As Integer)
        If e_control Is Nothing OrElse e_control.IsDisposed Then Return
        Dim m As Message = Message.Create(e_control.Handle, msg, New IntPtr(wParam), IntPtr.Zero)
        ' WndProc is invoked directly and synchronously rather than posted to the message queue;
        ' reflection dispatches to the control's override, and lParam is always zero.
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(e_control, New Object() {m})
    End Sub

End Class
