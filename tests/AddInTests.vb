<Collection("App")>
Public Class AddInTests

    ''' <summary>
    ''' Writes an add-in into the addin folder and lets the (A) menu pick it up, as closing the
    ''' add-in list does.
    ''' </summary>
    Friend Shared Sub WriteAddIn(ByVal name As String, ByVal code As String)
        File.WriteAllText(Path.Combine(DocDirectory, "addin", name), code, Text.Encoding.GetEncoding("shift_jis"))
        UIBegin(Sub() Main.ToolStripMenuItemAddIn.PerformClick())
        WaitUntil(Function() FindForm(Of FormAddIn)() IsNot Nothing AndAlso FindForm(Of FormAddIn)().Visible)
        Dim list As FormAddIn = FindForm(Of FormAddIn)()
        list.Invoke(Sub() list.ButtonExit.PerformClick())
        WaitUI(Function() Main.ToolStripMenuItemAddInSelect.DropDownItems.Cast(Of ToolStripItem).Any(Function(i) i.Text = name))
    End Sub

    ''' <summary>
    ''' Chooses an add-in from the (A) menu, which compiles it and calls AddIn_Load.
    ''' </summary>
    Friend Shared Sub Choose(ByVal name As String)
        UIBegin(Sub() Main.ToolStripMenuItemAddInSelect.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = name).PerformClick())
    End Sub

    Friend Shared Function StripText() As String
        Return UI(Function() If(Main.ToolStrip2 Is Nothing, "", String.Join("|", Main.ToolStrip2.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))))
    End Function

    Friend Shared ReadOnly Property Mark(ByVal name As String) As String
        Get
            Return Path.Combine(Path.GetTempPath(), name).Replace("\", "\\")
        End Get
    End Property

    <Fact>
    Public Sub ChoosingAnAddInCompilesItAndRunsAddInLoad()
        Dim mark As String = Path.Combine(Path.GetTempPath(), "load.txt")
        File.Delete(mark)
        WriteAddIn("load.txt", "Public Class AddIn" & vbCrLf &
                   "    Public Sub AddIn_Load()" & vbCrLf &
                   "        Dim f As Object = Activator.CreateInstance(Std.Type___StdFunc)" & vbCrLf &
                   "        f.FileWrite(""" & mark & """, ""loaded "" & Std.Platform)" & vbCrLf &
                   "    End Sub" & vbCrLf &
                   "End Class" & vbCrLf)
        Choose("load.txt")
        WaitUntil(Function() StripText() = "load:実行(&E)|停止(&X)", 60000)
        Assert.Equal("loaded CYTOLOGY", File.ReadAllText(mark))
    End Sub

End Class
