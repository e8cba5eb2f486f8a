' Lists the .txt add-in files under Form1.addInDirectory in a grid, showing each file's path and
' first line, and lets the user add, edit or delete them. Load sets up the Edit and Delete button
' columns and the editor choice once per instance, then calls loadAddIn. Every change to the files
' ends with loadAddIn rebuilding the grid. The two radio buttons keep Form1.initial.TextEditor in
' step, where 0 means Notepad.
Imports System.Text
Imports System.IO

Friend Class FormAddIn
    ''' <summary>
    ''' Stays True until the first Load completes, so the button columns are not added twice and the
    ''' radio choice is not reset from Form1.initial again.
    ''' </summary>
    Dim first As Boolean = True

    Private Sub FormAddIn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If (first) Then
            Dim ColumnEdit As DataGridViewButtonColumn = New DataGridViewButtonColumn
            ColumnEdit.Name = "Edit"
            ColumnEdit.UseColumnTextForButtonValue = True
            ColumnEdit.Text = "編集"
            DataGridViewAddIn.Columns.Add(ColumnEdit)
            Dim ColumnDelete As DataGridViewButtonColumn = New DataGridViewButtonColumn
            ColumnDelete.Name = "Delete"
            ColumnDelete.UseColumnTextForButtonValue = True
            ColumnDelete.Text = "削除"
            DataGridViewAddIn.Columns.Add(ColumnDelete)
            ' Setting Checked here raises the CheckedChanged handlers, which write the same value
            ' back to TextEditor.
            If Form1.initial.TextEditor = 0 Then
                RadioNotepad.Checked = True
            Else
                RadioTxt.Checked = True
            End If
            first = False
        End If
        ' The list is rebuilt on every Load, so it reflects files that were added or removed
        ' outside this form.
        loadAddIn()
    End Sub

    Private Sub DataGridViewAddIn_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAddIn.CellContentClick
        Dim currentDataGridView As DataGridView = CType(sender, DataGridView)

        ' Clicks are dispatched by column name, so clicks in the path or text columns do nothing.
        ' Column 0 holds the path relative to the add-in folder, which is the form that addInEdit
        ' and addIndelete expect.
        Select Case currentDataGridView.Columns(e.ColumnIndex).Name
            Case "Edit"
                addInEdit(DataGridViewAddIn.Item(0, e.RowIndex).Value.ToString)
            Case "Delete"
                ' Button2, Cancel, is the default button, so pressing Enter does not delete the
                ' file.
                If MessageBox.Show(Me, DataGridViewAddIn.Item(0, e.RowIndex).Value.ToString & " : 削除してもよろしいですか", Form1.APPNAME, _
                                         MessageBoxButtons.OKCancel, MessageBoxIcon.Question, _
                                         MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                    addIndelete(DataGridViewAddIn.Item(0, e.RowIndex).Value.ToString)
                End If
        End Select
    End Sub

    Private Sub loadAddIn()
        ' Subfolders are searched too, and each row shows the path below the add-in folder.
        Dim tgtFiles As String() = Directory.GetFiles(Form1.addInDirectory, "*.txt", System.IO.SearchOption.AllDirectories)
        DataGridViewAddIn.Rows.Clear()
        For Each tgtFile As String In tgtFiles
            ' Each file is read as Shift_JIS, and only its first line is kept. That line becomes
            ' the second column, and an empty file leaves it as Nothing.
            Dim sr As StreamReader = New StreamReader(tgtFile, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim str As String = sr.ReadLine
            sr.Close()
            ' Adding 1 to the length also drops the backslash after the folder name. For a folder
            ' addins, addins\sub\x.txt is shown as sub\x.txt.
            DataGridViewAddIn.Rows.Add(tgtFile.Substring(Form1.addInDirectory.Length + 1), str)
        Next
        DataGridViewAddIn.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
    End Sub

    Private Sub ButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd.Click
        OpenFileDialog1.Filter = "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
        OpenFileDialog1.FileName = ""
        Dim filename As String
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            filename = OpenFileDialog1.FileName
            If System.IO.File.Exists(filename) Then
                ' Only the top level of the add-in folder is checked and written, although
                ' loadAddIn also lists files in subfolders.
                If System.IO.File.Exists(Form1.addInDirectory + "\" + System.IO.Path.GetFileName(filename)) Then
                    If MessageBox.Show(Me, System.IO.Path.GetFileName(filename) & " : 既に同名ファイルが存在します。上書きコピーしますか？", Form1.APPNAME, _
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then
                        ' The chosen file is read before the old one is deleted, as it may be that
                        ' same file in the add-in folder.
                        Dim data As Byte() = File.ReadAllBytes(filename)
                        File.Delete(Form1.addInDirectory + "\" + System.IO.Path.GetFileName(filename))
                        File.WriteAllBytes(Form1.addInDirectory + "\" + System.IO.Path.GetFileName(filename), data)
                        MessageBox.Show(Me, System.IO.Path.GetFileName(filename) & " を準備しました" & vbCrLf, Form1.APPNAME, _
                            MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                Else
                    ' This branch runs only when no file of that name exists, so File.Copy does
                    ' not need to overwrite.
                    File.Copy(filename, Form1.addInDirectory + "\" + System.IO.Path.GetFileName(filename))
                    MessageBox.Show(Me, System.IO.Path.GetFileName(filename) & " を準備しました" & vbCrLf, Form1.APPNAME, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Else
                MessageBox.Show(Me, filename & " が見つかりません", Form1.APPNAME, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' The grid is reloaded even when the dialog was cancelled.
        loadAddIn()
    End Sub

    Private Sub ButtonExit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    Private Sub addInEdit(filename As String)
        If RadioNotepad.Checked Then
            ' The path is wrapped in quotes so that a path with spaces reaches Notepad as one
            ' argument.
            System.Diagnostics.Process.Start("notepad.exe", """" & Form1.addInDirectory & "\" & filename & """")
        Else
            ' With a bare path, the file opens in whatever program Windows associates with its
            ' extension.
            System.Diagnostics.Process.Start(Form1.addInDirectory & "\" & filename)
        End If
    End Sub

    Private Sub addIndelete(ByVal filename As String)
        ' The filename is relative to the add-in folder, as taken from column 0 of the grid.
        File.Delete(Form1.addInDirectory + "\" + filename)
        loadAddIn()
    End Sub

    Private Sub RadioNotepad_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioNotepad.CheckedChanged
        ' Each radio handler sets TextEditor from its own button's state, so the stored value
        ' follows whichever button changed last.
        If RadioNotepad.Checked Then
            Form1.initial.TextEditor = 0
        Else
            Form1.initial.TextEditor = 1
        End If
    End Sub

    Private Sub RadioTxt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioTxt.CheckedChanged
        If RadioTxt.Checked Then
            Form1.initial.TextEditor = 1
        Else
            Form1.initial.TextEditor = 0
        End If
    End Sub
End Class
