Imports System.Threading

''' <summary>
''' Starts the program as its exe does, on a UI thread of its own, and runs test code on that
''' thread, where the program's Form1 default instance lives.
''' </summary>
Public Module App
    Private e_thread As Thread
    Private e_main As Form1

    ''' <summary>
    ''' The version line that the splash screen showed at the last start.
    ''' </summary>
    Public SplashVersion As String

    ''' <summary>
    ''' The running program's main window; touch it only inside UI.
    ''' </summary>
    Public ReadOnly Property Main() As Form1
        Get
            If e_main Is Nothing OrElse e_main.IsDisposed Then Start()
            Return e_main
        End Get
    End Property

    Public Sub Start(ParamArray args As String())
        e_main = Nothing
        ' A program closed just before may still be ending on its own thread, with its window.
        Dim before As Form() = Application.OpenForms.Cast(Of Form).ToArray()
        e_thread = New Thread(Sub() cytology2.My.MyApplication.Main(args))
        e_thread.SetApartmentState(ApartmentState.STA)
        e_thread.IsBackground = True
        e_thread.Start()
        WaitUntil(Function()
                      e_main = Application.OpenForms.Cast(Of Form).ToArray().OfType(Of Form1).FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                      Return e_main IsNot Nothing
                  End Function)
        WaitUntil(Function()
                      Dim splash As SplashScreen1 = FindForm(Of SplashScreen1)()
                      If splash Is Nothing Then Return True
                      If splash.IsHandleCreated Then SplashVersion = CStr(splash.Invoke(Function() splash.LabelVersion.Text))
                      Return False
                  End Function, 30000)
    End Sub

    ''' <summary>
    ''' Closes the main window through 終了 as the user does and waits for the program to end.
    ''' </summary>
    Public Sub [Stop]()
        If e_main Is Nothing Then Return
        e_main.BeginInvoke(New Action(AddressOf e_main.ToolStripMenuItemExit.PerformClick))
        e_thread.Join(30000)
        e_main = Nothing
    End Sub

    Public Sub UI(ByVal a As Action)
        Main.Invoke(a)
    End Sub

    Public Function UI(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Main.Invoke(f), T)
    End Function

    ''' <summary>
    ''' Starts an action that opens a modal window, without waiting for it to end.
    ''' </summary>
    Public Sub UIBegin(ByVal a As Action)
        Main.BeginInvoke(a)
    End Sub

    Public Function FindForm(Of T As Form)() As T
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf f Is T AndAlso Not f.IsDisposed Then Return CType(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Waits until a window of type T is shown and its Load has run. Mono makes a form Visible and
    ''' its handle before Load, and sets its shown_raised field once Load and Shown have run.
    ''' </summary>
    Public Function Shown(Of T As Form)() As T
        Dim raised As Reflection.FieldInfo = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        WaitUntil(Function() FindForm(Of T)() IsNot Nothing AndAlso FindForm(Of T)().Visible AndAlso CBool(raised.GetValue(FindForm(Of T)())))
        Dim f As T = FindForm(Of T)()
        f.Invoke(New Action(Sub()
                            End Sub))
        Return f
    End Function

    ''' <summary>
    ''' Waits for a MessageBox, answers it with result and returns its text.
    ''' </summary>
    Public Function AnswerMessage(Optional ByVal result As DialogResult = DialogResult.OK) As String
        Dim box As Form = Nothing
        WaitUntil(Function()
                      box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
                      Return box IsNot Nothing
                  End Function)
        Dim text As String = Nothing
        box.Invoke(Sub()
                       text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                       box.DialogResult = result
                   End Sub)
        WaitUntil(Function() Not box.Visible OrElse box.IsDisposed)
        Return text
    End Function

    ''' <summary>
    ''' Clicks a toolbar's × and answers No, then clicks it again and answers Yes: the toolbar
    ''' stays, then is gone. Returns the question asked.
    ''' </summary>
    Public Function CloseAfterAsking(ByVal bar As ToolStrip, ByVal exitItem As ToolStripItem) As String
        UIBegin(Sub() exitItem.PerformClick())
        Dim question As String = AnswerMessage(DialogResult.No)
        Assert.False(UI(Function() bar.IsDisposed))
        UIBegin(Sub() exitItem.PerformClick())
        AnswerMessage(DialogResult.Yes)
        WaitUI(Function() bar.IsDisposed)
        Return question
    End Function

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal timeout As Integer = 60000)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If sw.ElapsedMilliseconds > timeout Then Throw New TimeoutException("condition not met in " & timeout & " ms")
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Waits on the UI thread's terms: the condition is read there.
    ''' </summary>
    Public Sub WaitUI(ByVal condition As Func(Of Boolean))
        WaitUntil(Function() UI(condition))
    End Sub

    Public ReadOnly Property DocDirectory() As String
        Get
            ' The folder is made by the program's first start; a program closed on purpose stays closed.
            If e_thread Is Nothing Then Start()
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "lorlatra", "cytology2")
        End Get
    End Property
End Module

''' <summary>
''' Every test runs against the one program; xunit runs them one at a time.
''' </summary>
<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class

''' <summary>
''' Closes the program after the last test, so the runner ends with no window open.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Stop()
    End Sub
End Class

''' <summary>
''' Gives a control the window messages that typing gives it.
''' </summary>
Public Module Keyboard
    Private Sub post(ByVal c As Control, ByVal msg As Integer, ByVal wParam As Integer)
        Dim m As Message = Message.Create(c.Handle, msg, New IntPtr(wParam), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {m})
    End Sub

    Public Sub PressEnter(ByVal c As Control)
        post(c, &H100, Keys.Enter)
        post(c, &H101, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Runs Debian's xdotool, which focuses windows and presses keys on the X display as a user does.
    ''' </summary>
    Public Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function
End Module

''' <summary>
''' Raises a control's event as the user's action does, through its protected On... method.
''' </summary>
Public Module Events
    Public Sub Fire(ByVal target As Object, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
    End Sub

    Public Sub ClickOn(ByVal c As Control)
        Fire(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks the button cell of a grid.
    ''' </summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal column As String, ByVal row As Integer)
        Fire(grid, "OnCellContentClick", New DataGridViewCellEventArgs(grid.Columns(column).Index, row))
    End Sub
End Module

''' <summary>
''' Answers Mono's open and save dialogs as the user does: the file name typed, then Open or Save.
''' </summary>
Public Module FileDialogs
    Private Function controlsOf(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) (New Control() {x}).Concat(controlsOf(x)))
    End Function

    Public Sub AnswerFileDialog(ByVal file As String)
        Dim dialog As Form = Nothing
        WaitUntil(Function()
                      dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                      Return dialog IsNot Nothing
                  End Function)
        dialog.Invoke(Sub()
                          Dim all As Control() = controlsOf(dialog).ToArray()
                          all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = file
                          all.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                      End Sub)
    End Sub
End Module
