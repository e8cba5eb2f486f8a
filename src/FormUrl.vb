' Edits the URL list held in Form1.urllist. Load fills the text box. Apply tidies the text, stores
' it back and rewrites the list file in Form1's directory. OK applies and then closes, while
' Cancel closes without writing anything more.
Imports System.IO
Imports System.Text

Friend Class FormUrl

    Private Sub FormUrl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        TextBoxUrl.Text = Form1.urllist
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonApply.Click
        ' The shared list is set before the file write, so it keeps the new text even if the write
        ' fails.
        Form1.urllist = trimList(TextBoxUrl.Text)
        Try
            ' Append is False, so the file is replaced as a whole, encoded as Shift_JIS.
            Dim sw As New StreamWriter(Form1.cytology2Directory + "\" + Form1.URLLISTFILE, False, Encoding.GetEncoding("shift_jis"))
            sw.Write(Form1.urllist)
            sw.Close()
        Catch ex As Exception
            MessageBox.Show(Me, "URLリストが読み取りでオープン出来ませんでした" & vbCrLf & Form1.cytology2Directory + "\" + Form1.URLLISTFILE, Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
        ButtonApply_Click(Nothing, Nothing)
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Function trimList(ByVal str As String) As String
        ' Splits on LF only, then trims each line of spaces and any leftover CR or tab. Blank
        ' lines are dropped and the rest are joined with CRLF, so " a", "", "b" gives "a" CRLF "b"
        ' CRLF.
        Dim ret As String = "", s() As String = str.Split(vbLf), ss As String, r As String
        For Each ss In s
            r = ss.Trim().Trim(vbCr, vbLf, vbTab)
            If r <> "" Then ret = ret + r + vbCrLf
        Next
        trimList = ret
    End Function

    Private Sub TextBoxUrl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxUrl.KeyDown
        ' Ctrl+A selects the whole text.
        If e.KeyCode = Keys.A AndAlso e.Control Then
            CType(sender, TextBox).SelectAll()
        End If
    End Sub
End Class
