Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class TextLabel

  Dim form01 As Form
  Private WithEvents label01 As New Label
  Private mousePoint As Point
  Private preCursor As Cursor
  Dim e_x As Integer
  Dim e_y As Integer


  Public Sub New(ByVal ow As Object)
    label01.Location = New Point(0, 0)
    label01.AutoSize = True
    label01.ForeColor = Color.Black
    label01.BackColor = Color.Transparent

    form01 = New Form
    form01.BackColor = Color.Yellow
    form01.ShowIcon = False
    form01.Text = ""
    form01.FormBorderStyle = Windows.Forms.FormBorderStyle.None
    form01.MinimumSize = New Size(12, 12)
    form01.Controls.Add(label01)
    form01.ShowInTaskbar = False
    form01.Owner = ow

    e_x = 0
    e_y = 0
  End Sub
  Public Sub Dispose()
    label01.Dispose()
    label01 = Nothing
    form01.Close()
    form01.Dispose()
    form01 = Nothing
  End Sub
  Public Property Text() As String
    Get
      Return label01.Text
    End Get
    Set(ByVal value As String)
      label01.Text = value
    End Set
  End Property
  Public Property Padding() As Padding
    Get
      Return label01.Padding
    End Get
    Set(ByVal value As Padding)
      label01.Padding = value
    End Set
  End Property

  Public Property X() As Integer
    Get
      Return form01.Left
    End Get
    Set(ByVal value As Integer)
      e_x = value
      form01.Left = value
    End Set
  End Property

  Public Property Y() As Integer
    Get
      Return form01.Top
    End Get
    Set(ByVal value As Integer)
      e_y = value
      form01.Top = value
    End Set
  End Property
  Public Property BackColor() As Color
    Get
      Return form01.BackColor
    End Get
    Set(ByVal value As Color)
      form01.BackColor = value
    End Set
  End Property
  Public Property ForeColor() As Color
    Get
      Return label01.ForeColor
    End Get
    Set(ByVal value As Color)
      label01.ForeColor = value
    End Set
  End Property

  Public Sub Show()
    showform()
    form01.Left = e_x
    form01.Top = e_y
  End Sub
  Public Sub Show(ByVal str As String)
    label01.Text = str

    showform()
    form01.Left = e_x
    form01.Top = e_y
  End Sub
  Public Sub Show(ByVal px As Integer, ByVal py As Integer, ByVal str As String)
    label01.Text = str
    showform()
    X = px
    Y = py
  End Sub


  Public Sub Show(ByVal px As Integer, ByVal py As Integer, ByVal str As String, ByVal bc As Color)
    label01.Text = str
    form01.BackColor = bc
    showform()
    X = px
    Y = py
  End Sub

  Public Sub Show(ByVal px As Integer, ByVal py As Integer, ByVal str As String, ByVal bc As Color, ByVal fc As Color)
    label01.Text = str
    form01.BackColor = bc
    label01.ForeColor = fc
    showform()

    X = px
    Y = py
  End Sub

  Public Sub Show(ByVal str As String, ByVal bc As Color)
    label01.Text = str
    form01.BackColor = bc
    showform()
    form01.Left = e_x
    form01.Top = e_y
  End Sub

  Public Sub Show(ByVal str As String, ByVal bc As Color, ByVal fc As Color)
    label01.Text = str
    form01.BackColor = bc
    label01.ForeColor = fc
    showform()
    form01.Left = e_x
    form01.Top = e_y
  End Sub
  Public Sub Show(ByVal bc As Color)

    form01.BackColor = bc
    showform()
    form01.Left = e_x
    form01.Top = e_y
  End Sub

  Public Sub Show(ByVal bc As Color, ByVal fc As Color)
    form01.BackColor = bc
    label01.ForeColor = fc
    showform()
    form01.Left = e_x
    form01.Top = e_y
  End Sub

  Public Sub Show(ByVal p As Point, ByVal str As String)
    label01.Text = str
    showform()
    X = p.X
    Y = p.Y
  End Sub

  Public Sub Show(ByVal p As Point, ByVal str As String, ByVal bc As Color)
    label01.Text = str
    form01.BackColor = bc
    showform()
    X = p.X
    Y = p.Y
  End Sub


    Public Sub Show(ByVal p As Point, ByVal str As String, ByVal bc As Color, ByVal fc As Color)
    label01.Text = str
    form01.BackColor = bc
    label01.ForeColor = fc
    showform()
    X = p.X
    Y = p.Y
  End Sub

  Public Sub Hide()
    form01.Hide()
  End Sub

  Private Sub showform()
    Dim n As Integer = 0
    For i As Integer = 0 To label01.Text.Length - 1
      If label01.Text(i) = vbLf Then
        n += 1
      End If

    Next
    Select Case n
      Case 0
        form01.Height = CInt(label01.Font.GetHeight) + Padding.Top + label01.Padding.Bottom
      Case 1
        form01.Height = CInt(label01.Font.GetHeight) * 2 + label01.Padding.Top + label01.Padding.Bottom
      Case Else
        form01.Height = label01.Height
    End Select
    form01.Width = label01.Width
    form01.Show()
  End Sub
  Private Sub label01_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label01.MouseDown
    If (e.Button And MouseButtons.Left) = MouseButtons.Left Then mousePoint = New Point(e.X, e.Y)
  End Sub
  Private Sub label01_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label01.MouseMove
    If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
      X = X + (e.X - mousePoint.X)
      Y = Y + (e.Y - mousePoint.Y)
    End If
  End Sub
End Class
