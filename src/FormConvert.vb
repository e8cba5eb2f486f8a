''' <summary>
''' A form that loads a bitmap and turns its pixels into Visual Basic source for a two-dimensional
''' Integer array, ready to copy to the clipboard. The open handler copies the chosen file to a
''' uniquely named temporary bitmap and displays that copy, so the picture box holds the temporary
''' file rather than the original. Each temporary path is appended to a log file in Form1's
''' temporary directory, and unlinkTmpFilelog later deletes every listed file and then the log
''' itself.
''' </summary>
Class FormConvert

    Private Sub FormConvert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        Dim filePath As String

        '[ファイルの種類]のフィルタリング
        OpenFileDialog1.Filter = "ビットマップ画像(*.bmp)|*.bmp|すべてのファイル(*.*)|*.*"
        'はじめに「ファイル名」で表示される文字列を指定する
        OpenFileDialog1.FileName = ""
        'ダイアログを表示する
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            '選択されたファイルを開く処理
            filePath = OpenFileDialog1.FileName
            '存在するかどうか調べる
            If System.IO.File.Exists(filePath) Then
                Dim tmpFilePath = makeTmpBmpFile()
                Try
                    ' The copy happens before the Bitmap is created, so a failed copy or load is
                    ' reported through the same error message.
                    System.IO.File.Copy(filePath, tmpFilePath)
                    PictureBoxBmp.Image = New Bitmap(tmpFilePath.Replace("\", IO.Path.DirectorySeparatorChar))
                Catch ex As Exception
                    MessageBox.Show(Me, filePath & " が開けませんでした" & vbCrLf & _
                                    ex.Message, Form1.APPNAME, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
                End Try
            Else
                MessageBox.Show(Me, filePath & " が見つかりません", Form1.APPNAME, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End If


    End Sub

    Private Sub ButtonConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvert.Click
        If (PictureBoxBmp.Image Is Nothing) Then Exit Sub
        Dim bmp As Bitmap
        Dim height, width As Integer
        width = PictureBoxBmp.Image.Width
        height = PictureBoxBmp.Image.Height
        bmp = PictureBoxBmp.Image
        Dim imageName As String
        ' An empty name box falls back to a default array name.
        If TextName.TextLength = 0 Then
            imageName = "image01"
        Else
            imageName = TextName.Text
        End If
        Dim buf As String
        buf = "Dim " & imageName & " As Integer(,) = New Integer(,) { _" & vbCrLf
        ' Each pixel row becomes one line of the initializer; rows after the first start with a
        ' comma and every row line ends with " _" for line continuation.
        For h = 0 To height - 1
            If h = 0 Then
                buf = buf & vbTab & "  {"
            Else
                buf = buf & vbTab & ", {"
            End If

            For w = 0 To width - 1
                Dim p As Color
                p = bmp.GetPixel(w, h)
                Dim r, g, b As Integer

                'Byte型から16進数文字列に変換
                b = p.B And &HFF
                g = p.G And &HFF
                r = p.R And &HFF
                'Integer型からX2で2けたの16進数文字列に変換

                buf = buf & "&H" & b.ToString("X2") & g.ToString("X2") & r.ToString("X2")
                ' Only values before the last column get a trailing comma.
                If w <> width - 1 Then buf = buf & ","
            Next w
            buf = buf & "} _" & vbCrLf
        Next h
        ' This brace closes the outer initializer opened in the first line of the text.
        buf = buf & "}" & vbCrLf
        TextResult.Text = buf
    End Sub

    Private Sub ButtonClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClipBoard.Click
        ' The text is copied only when it is longer than three characters.
        If TextResult.TextLength > 3 Then
            Clipboard.SetText(TextResult.Text)
            MessageBox.Show(Me, "コピーしました", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Function makeTmpBmpFile() As String
        Dim strTF As String
        Do
            ' The name is built from the current time down to milliseconds.
            strTF = Form1.tmpDirectory & "\tmp" & _
            Now.Year.ToString("0###") & Now.Month.ToString("0#") & Now.Day.ToString("0#") & _
            Now.Hour.ToString("0#") & Now.Minute.ToString("0#") & _
            Now.Second.ToString("0#") & Now.Millisecond.ToString("0##") & ".bmp"
            ' The 2 ms pause makes the next attempt use a later timestamp when the current name
            ' already exists.
            System.Threading.Thread.Sleep(2)
        Loop While (System.IO.File.Exists(strTF))
        '一時ファイル記録
        makeTmpFilelog(strTF)
        Return strTF
    End Function

    Private Sub makeTmpFilelog(ByVal tmpfilePath As String)
        ' The log is opened in append mode, so each path becomes its own line.
        Dim sr As New System.IO.StreamWriter(Form1.tmpDirectory & "\" & Form1.TMPFILELOG, True)
        sr.WriteLine(tmpfilePath)
        sr.Close()
    End Sub

    Friend Sub unlinkTmpFilelog()
        If System.IO.File.Exists(Form1.tmpDirectory & "\" & Form1.TMPFILELOG) Then
            Dim sr As New System.IO.StreamReader(Form1.tmpDirectory & "\" & Form1.TMPFILELOG)
            Dim buf As String
            While sr.Peek() >= 0
                buf = sr.ReadLine()
                ' Paths whose files no longer exist are skipped.
                If System.IO.File.Exists(buf) Then
                    System.IO.File.Delete(buf)
                End If
            End While
            sr.Close()
            ' The log is deleted only after the reader is closed, so its old entries are not read
            ' again next time.
            If System.IO.File.Exists(Form1.tmpDirectory & "\" & Form1.TMPFILELOG) Then
                System.IO.File.Delete(Form1.tmpDirectory & "\" & Form1.TMPFILELOG)
            End If
        End If
    End Sub

End Class
