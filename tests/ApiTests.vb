''' <summary>
''' Calls the helper types StdFunc, TextLabel, WebMail and WebFtp directly, without compiling an
''' add-in. File and number helpers are checked for their results on bad input: 0, False, -1 or
''' Nothing rather than an exception. The wait and label tests run inside UI because they touch the
''' stop flag, timers and owned forms on the program's thread. The mail and FTP tests need servers
''' named by the CYTOLOGY2_SMTP and CYTOLOGY2_FTP environment variables, and they check what arrived
''' by reading the directories in CYTOLOGY2_MAILDIR and CYTOLOGY2_FTPDIR.
''' </summary>
<Collection("App")>
Public Class ApiTests

    <Fact>
    Public Sub IntValParsesLooselyAndNeverThrows()
        Dim f As New StdFunc
        ' Spaces inside the number are skipped and parsing stops at the first other character, so
        ' " -0 12x" reads as -012, which is -12, and "12.5" as 12.
        Assert.Equal(-12, f.IntVal(" -0 12x"))
        Assert.Equal(1000, f.IntVal("1 000"))
        Assert.Equal(12, f.IntVal("12.5"))
        Assert.Equal(0, f.IntVal("abc"))
        ' A value beyond the Integer range gives 0 rather than an overflow.
        Assert.Equal(0, f.IntVal("99999999999"))
        Assert.Equal(0, f.IntVal(Nothing))
    End Sub

    <Fact>
    Public Sub FilesAreWrittenAppendedAndReadInTheNamedEncoding()
        Dim f As New StdFunc
        Dim file As String = Path.Combine(Path.GetTempPath(), "stdfunc.txt")
        ' Encoding names are matched loosely: "Shift_JIS" and "sjis", "euc-jp" and "eucjp", and
        ' "iso-2022-jp" and "jis" each name the same encoding.
        Assert.True(f.FileWrite(file, "日本", "Shift_JIS"))
        ' The file holds exactly the Shift-JIS bytes of the text, with no byte-order mark or added
        ' newline.
        Assert.Equal(Text.Encoding.GetEncoding("shift_jis").GetBytes("日本"), IO.File.ReadAllBytes(file))
        Assert.True(f.FileAppend(file, "語" & vbCrLf & "二行目", "sjis"))
        Assert.Equal("日本語" & vbCrLf & "二行目", f.FileRead(file, Text.Encoding.GetEncoding("shift_jis")))
        Assert.Equal(New String() {"日本語", "二行目"}, f.FileReadLines(file, "sjis"))
        Assert.True(f.FileWrite(file, "漢字", "euc-jp"))
        Assert.Equal("漢字", f.FileRead(file, "eucjp"))
        Assert.True(f.FileWrite(file, "かな", "iso-2022-jp"))
        Assert.Equal("かな", f.FileRead(file, "jis"))
        ' An unknown encoding name does not fail; FileRead with no encoding reads the text back.
        Assert.True(f.FileWrite(file, "utf", "unknown"))
        Assert.Equal("utf", f.FileRead(file))
        ' A Nothing encoding name fails with False, unlike an unknown one.
        Assert.False(f.FileWrite(file, "x", CStr(Nothing)))
        ' A path under an existing file cannot be created, so the append reports False.
        Assert.False(f.FileAppend(Path.Combine(file, "no", "dir.txt"), "x"))
        Assert.Null(f.FileRead(file & ".missing"))
        Assert.Null(f.FileReadLines(file & ".missing", "utf8"))
    End Sub

    <Fact>
    Public Sub WaitIsCappedAndEndsOnTheStopFlag()
        Dim f As New StdFunc
        ' Run on the UI thread so the Windows Forms Timer ticks while WaitSec runs, which is
        ' possible only because the wait keeps handling messages.
        UI(Sub()
               Std.e___StopFlag = False
               Dim sw As Stopwatch = Stopwatch.StartNew()
               f.WaitMilliSec(200)
               Assert.InRange(sw.ElapsedMilliseconds, 200, 2000)
               Dim timer As New Timer With {.Interval = 300}
               AddHandler timer.Tick, Sub()
                                          timer.Stop()
                                          Std.e___StopFlag = True
                                      End Sub
               timer.Start()
               sw.Restart()
               ' The tick sets StopFlag after about 300 ms, and WaitSec(100) returns long before
               ' 100 s; the 250 ms lower bound allows for timer resolution.
               f.WaitSec(100)
               Assert.InRange(sw.ElapsedMilliseconds, 250, 5000)
               ' Reset so that waits in later tests are not cut short.
               Std.e___StopFlag = False
           End Sub)
    End Sub

    <Fact>
    Public Sub TextLabelShowsOwnedByTheFormAndFollowsADrag()
        UI(Sub()
               ' The label shows its own borderless form owned by Main, which OwnedForms.Last
               ' finds.
               Dim label As New TextLabel(Main)
               label.Show(100, 120, "two" & vbLf & "lines", Color.White, Color.Red)
               Dim form As Form = Main.OwnedForms.Last()
               Assert.True(form.Visible)
               Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
               Assert.Equal(Color.White, label.BackColor)
               Assert.Equal(Color.Red, label.ForeColor)
               Assert.Equal("two" & vbLf & "lines", label.Text)
               Assert.Equal(100, label.X)
               Assert.Equal(120, label.Y)
               Dim text As Label = CType(form.Controls(0), Label)
               ' Pressing at (5,5) and moving to (25,15) drags by (20,10), moving the label from
               ' (100,120) to (120,130).
               Fire(text, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
               Fire(text, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 25, 15, 0))
               Assert.Equal(120, label.X)
               Assert.Equal(130, label.Y)
               label.Hide()
               Assert.False(form.Visible)
               ' Showing with only a text keeps the colours from the earlier call.
               label.Show("yellow")
               Assert.Equal(Color.White, label.BackColor)
               label.Dispose()
               Assert.True(form.IsDisposed)
           End Sub)
    End Sub

    <Fact>
    Public Sub MailIsDeliveredThroughTheSmtpServer()
        ' CYTOLOGY2_SMTP holds "host:port".
        Dim server As String() = Environment.GetEnvironmentVariable("CYTOLOGY2_SMTP").Split(":"c)
        Dim mail As New WebMail(server(0), "user", "pass")
        mail.Port = CInt(server(1))
        mail.MailMessage("from@example.com", "to@example.com", "Subject line", "Body text")
        Assert.True(mail.Send())
        Dim maildir As String = Path.Combine(Environment.GetEnvironmentVariable("CYTOLOGY2_MAILDIR"), "new")
        ' Delivered mail lands as files in the Maildir's new folder, possibly after a delay, hence
        ' the wait.
        WaitUntil(Function() Directory.Exists(maildir) AndAlso Directory.GetFiles(maildir).Any(Function(m) File.ReadAllText(m).Contains("Subject: Subject line")))
        ' Nothing listens on port 1, so Send reports failure with False.
        mail.Port = 1
        Assert.False(mail.Send())
    End Sub

    <Fact>
    Public Sub FtpUploadsAndDownloadsFilesAndStrings()
        Dim ftp As New WebFtp()
        ftp.Host = Environment.GetEnvironmentVariable("CYTOLOGY2_FTP")
        ftp.Username = "user"
        ftp.Password = "pass"
        ftp.Directory = "."
        ftp.Pasv = True
        ftp.RemoteFilename = "up.txt"
        Dim local As String = Path.Combine(Path.GetTempPath(), "ftp-local.txt")
        File.WriteAllText(local, "file body")
        ' The result is the byte count: "file body" is 9 bytes.
        Assert.Equal(9, ftp.UploadFile(local))
        Assert.Equal("file body", File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("CYTOLOGY2_FTPDIR"), "up.txt")))
        ftp.RemoteFilename = "strings.txt"
        ' "日本語" counts as 9 bytes, three per character, as in UTF-8.
        Assert.Equal(9, ftp.UploadStrings("日本語"))
        Assert.Equal("日本語", ftp.DownloadStrings())
        Dim back As String = Path.Combine(Path.GetTempPath(), "ftp-back.txt")
        Assert.Equal(9, ftp.DownloadFile(back))
        Assert.Equal("日本語", File.ReadAllText(back))
        ftp.RemoteFilename = "missing.txt"
        ' A missing remote file gives -1, and DownloadStrings gives Nothing.
        Assert.Equal(-1, ftp.DownloadFile(back))
        Assert.Null(ftp.DownloadStrings())
        ftp.Password = "wrong"
        ftp.RemoteFilename = "up.txt"
        ' A wrong password makes the upload return -1.
        Assert.Equal(-1, ftp.UploadFile(local))
    End Sub

End Class
