<Collection("App")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsOnePageAndSavesTheWindowSizeForTheNextStart()
        Assert.Equal(2, UI(Function() Main.TabControl1.TabCount))
        Assert.Equal("+", UI(Function() Main.TabControl1.TabPages(1).Text))
        Assert.Equal(0, UI(Function() Main.webTab.currentIndex()))
        Assert.True(Directory.Exists(Path.Combine(DocDirectory, "addin")))

        UI(Sub()
               Main.WindowState = FormWindowState.Normal
               Main.Size = New Size(777, 555)
           End Sub)
        App.Stop()
        Assert.True(File.Exists(Path.Combine(DocDirectory, "init.xml")))
        App.Start()
        Assert.Equal(New Size(777, 555), UI(Function() Main.Size))
        Assert.Equal(777, UI(Function() Main.initial.Width))
    End Sub

End Class
