''' <summary>
''' Dialog for editing a list of string pairs, each a short description and a browser identification
''' (user-agent) string, held in a grid the user can type into, reorder and pick from. On the first
''' Load it appends five button columns after the two designer columns and fills the grid from the
''' two parallel arrays in Form1.initial, or from a built-in table of pairs when the description
''' array is empty. While the dialog is open the grid is the only working copy. The arrow buttons
''' swap cell values between neighbouring rows, the 選択 button copies a row's body into
''' TextUserAgentSelect, and the reset button replaces every row with the built-in table after a
''' confirmation. Nothing is written back until FormClosing, when saveData rebuilds both arrays from
''' the grid in its current order and leaves out the last, blank new-entry row. Form1.initial is
''' therefore read at the first Load of an instance and overwritten on each close, and the columns
''' must exist before any code that sets widths by index.
''' </summary>
Public Class FormUserAgent
    ''' <summary>
    ''' Set to False after the first Load, so the five button columns are added and the rows loaded
    ''' only once per instance. If Load is raised again on the same instance, the grid keeps its
    ''' current rows and is not reloaded from Form1.initial.
    ''' </summary>
    Private first As Boolean = True
    ''' <summary>
    ''' Adds the button columns after the two designer columns, then fills the grid. The order of
    ''' the Add calls fixes the column indexes: 0 description, 1 body, 2 選択, 3 ↑10, 4 ↑, 5 ↓, 6 ↓10.
    ''' The widths in loadData and in the reset handler depend on these indexes.
    ''' </summary>
    Private Sub FormUserAgent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything that depends on the column indexes runs inside this block, including the
        ' widths that loadData sets by number. Indexes 2 to 6 are therefore fixed before the user
        ' can click anything, and the reset handler can assume they exist.
        If first = True Then
            ' All five button columns are built the same way: create, set Name for routing, set
            ' UseColumnTextForButtonValue, set Text for the caption, then Add. Here Name and Text
            ' hold the same string, but only Name is compared when a click arrives.
            Dim buttonColumnSelect As New DataGridViewButtonColumn()
            ' The Name must equal the string compared in DataGridView1_CellContentClick, because
            ' clicks are routed by Name. Renaming a column here without changing that handler
            ' leaves its button with no effect. UseColumnTextForButtonValue shows the column Text
            ' on every row, including the blank row, so the cells carry no per-row value.
            buttonColumnSelect.Name = "選択"
            ' Without this flag each button would show its own cell's Value. Rows.Add in loadData
            ' and setInitialData passes only two values, for the description and body columns, so
            ' no button cell ever gets a value of its own.
            buttonColumnSelect.UseColumnTextForButtonValue = True
            ' Text is the caption drawn on every button in the column, and it is shown only
            ' because the flag above is True. Changing it alters what the user sees but not how
            ' clicks are routed.
            buttonColumnSelect.Text = "選択"
            ' Columns.Add appends at the end of the collection, so this column lands at index 2,
            ' straight after the two designer columns. loadData gives index 2 a width of 40.
            DataGridView1.Columns.Add(buttonColumnSelect)

            ' Second button column, appended at index 3. Its clicks go to sortUp10, which moves
            ' the entry up by as many as ten rows.
            Dim buttonColumnSortUp10 As New DataGridViewButtonColumn()
            ' This Name must match the "↑10" string in DataGridView1_CellContentClick, or its
            ' clicks reach no branch there.
            buttonColumnSortUp10.Name = "↑10"
            buttonColumnSortUp10.UseColumnTextForButtonValue = True
            buttonColumnSortUp10.Text = "↑10"
            ' Added after 選択, so it sits at index 3 and gets a width of 40 in loadData and in the
            ' reset handler.
            DataGridView1.Columns.Add(buttonColumnSortUp10)

            ' Third button column, appended at index 4. Its clicks go to sortUp, which swaps the
            ' entry with the row directly above.
            Dim buttonColumnSortUp As New DataGridViewButtonColumn()
            ' The Name "↑" is compared exactly in the click handler. It must differ from "↑10",
            ' because the handler tests the names one after another and takes the first match.
            buttonColumnSortUp.Name = "↑"
            buttonColumnSortUp.UseColumnTextForButtonValue = True
            buttonColumnSortUp.Text = "↑"
            ' Index 4. It is one of the two narrower 29-pixel columns, since a single arrow needs
            ' less room than the two-part captions.
            DataGridView1.Columns.Add(buttonColumnSortUp)

            ' Fourth button column, appended at index 5. Its clicks go to sortDown, which swaps
            ' the entry with the row directly below.
            Dim buttonColumnSortDown As New DataGridViewButtonColumn()
            ' Matched by the "↓" branch of the click handler, so renaming it here without changing
            ' that handler leaves its buttons with no effect.
            buttonColumnSortDown.Name = "↓"
            buttonColumnSortDown.UseColumnTextForButtonValue = True
            buttonColumnSortDown.Text = "↓"
            ' Index 5, the second 29-pixel column.
            DataGridView1.Columns.Add(buttonColumnSortDown)

            ' Fifth and last button column, appended at index 6. Its clicks go to sortDown10,
            ' which makes ten single-row moves downward.
            Dim buttonColumnSortDown10 As New DataGridViewButtonColumn()
            ' Matched by the "↓10" branch of the click handler.
            buttonColumnSortDown10.Name = "↓10"
            buttonColumnSortDown10.UseColumnTextForButtonValue = True
            buttonColumnSortDown10.Text = "↓10"
            ' Index 6 is the last column. Widths are assigned up to index 6, so adding a column
            ' before this one would shift these indexes and give the wrong widths to the columns
            ' after it.
            DataGridView1.Columns.Add(buttonColumnSortDown10)

            ' loadData must run after all five Adds, because it sets widths on column indexes 2 to
            ' 6, which do not exist before then.
            loadData()
            ' The flag is cleared only after loadData returns. If loadData throws, for example
            ' because Form1.initial holds a null array, the flag stays True and the five columns
            ' already added remain on the grid.
            first = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid from Form1.initial's description and body arrays. Both arrays are read with
    ''' the same index, so the body array must be at least as long as the description array. Both
    ''' must be non-null, because Length is read directly. A zero-length description array shows the
    ''' built-in list instead.
    ''' </summary>
    Private Sub loadData()
        ' Only the description array's Length is tested, and the body array is assumed to match
        ' it. For example, three descriptions give three data rows plus the blank new-entry row,
        ' so RowCount becomes 4.
        If Form1.initial.e_userAgentDescription.Length <> 0 Then
            ' Cleared first so rows are never appended to an earlier list, because setInitialData
            ' does not clear on its own.
            DataGridView1.Rows.Clear()
            ' Runs for each index from 0 to Length - 1. With three descriptions and only two
            ' bodies, rows 0 and 1 would be added and reading body index 2 would throw, leaving
            ' the grid partly filled.
            For i As Integer = 0 To Form1.initial.e_userAgentDescription.Length - 1
                ' Rows.Add inserts above the blank new-entry row, so that row stays last.
                DataGridView1.Rows.Add(Form1.initial.e_userAgentDescription(i), Form1.initial.e_userAgentBody(i))
            Next
        Else
            ' Both branches clear the grid before adding, so the shown list never holds a leftover
            ' copy of earlier rows, whichever source is used.
            DataGridView1.Rows.Clear()
            ' Also reached when every entry was deleted and the dialog closed, since saveData then
            ' stores empty arrays. The user sees the built-in list again.
            setInitialData()
        End If
        ' Widths are set by column index and total 778 pixels, inside the 838-pixel grid at its
        ' design size. The same seven values appear in ButtonUserAgentListReset_Click, so change
        ' both together.
        DataGridView1.Columns(0).Width = 150
        ' The body column is the widest, because it holds the long identification strings, while
        ' the description column at index 0 gets 150.
        DataGridView1.Columns(1).Width = 450
        ' Index 2 is the 選択 button column, the first one added in Load.
        DataGridView1.Columns(2).Width = 40
        ' Index 3 is the ↑10 column, which gets the same 40 pixels as the other two-character
        ' captions.
        DataGridView1.Columns(3).Width = 40
        ' Index 4 is the ↑ column, narrower at 29 pixels.
        DataGridView1.Columns(4).Width = 29
        ' Index 5 is the ↓ column, also 29 pixels.
        DataGridView1.Columns(5).Width = 29
        ' Index 6 is the ↓10 column, the last one added. The seven widths add up to 150 + 450 + 40
        ' + 40 + 29 + 29 + 40 = 778.
        DataGridView1.Columns(6).Width = 40
    End Sub

    ''' <summary>
    ''' After OK, replaces every grid row with the built-in list. Only the grid changes here.
    ''' Form1.initial is overwritten only when the dialog closes through saveData, so the reset and
    ''' any later edits are stored together.
    ''' </summary>
    Private Sub ButtonUserAgentListReset_Click(sender As Object, e As EventArgs) Handles ButtonUserAgentListReset.Click
        ' Anything other than OK leaves the grid unchanged. The message box is owned by Form1, not
        ' by this dialog.
        If MessageBox.Show(Form1, "ユーザーエージェントリストを初期状態に戻します。よろしいですか?", Form1.APPNAME, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.OK Then
            ' Nothing has been changed yet at this point, so returning here keeps the grid's
            ' current rows, their order and any unsaved typing exactly as they were.
            Exit Sub
        End If

        ' Cleared first because setInitialData only appends.
        DataGridView1.Rows.Clear()
        ' After the Clear only the blank new-entry row remains, so the built-in pairs take indexes
        ' 0 upward in table order with the blank row after them. TextUserAgentSelect is not
        ' touched, so any body picked earlier stays in that box after the reset.
        setInitialData()
        ' Same widths as loadData.
        DataGridView1.Columns(0).Width = 150
        ' Rows.Clear leaves the columns and their widths alone, so assigning the widths again here
        ' mainly puts back any widths the user changed by dragging column borders. Index 1, the
        ' body column, gets 450 as in loadData.
        DataGridView1.Columns(1).Width = 450
        ' Index 2, the 選択 column.
        DataGridView1.Columns(2).Width = 40
        ' Index 3, the ↑10 column.
        DataGridView1.Columns(3).Width = 40
        ' Index 4, the ↑ column.
        DataGridView1.Columns(4).Width = 29
        ' Index 5, the ↓ column.
        DataGridView1.Columns(5).Width = 29
        ' Index 6, the ↓10 column. These values must stay equal to the ones in loadData, or the
        ' layout will change after a reset.
        DataGridView1.Columns(6).Width = 40

    End Sub

    ''' <summary>
    ''' Copies the grid back into Form1.initial's description and body arrays in grid order, so the
    ''' order set with the arrow buttons becomes the saved order. Nothing checks for duplicate or
    ''' blank entries.
    ''' </summary>
    Private Sub saveData()

        ' With AllowUserToAddRows at its default, the grid always holds at least the blank
        ' new-entry row, so RowCount is at least 1. This exit only matters if that row is turned
        ' off. When it is taken, the arrays in Form1.initial keep their previous contents.
        If DataGridView1.RowCount <= 0 Then
            ' RowCount is never negative, so this exit is taken only when the grid has no rows at
            ' all. Both arrays then keep their previous contents, including their lengths.
            Exit Sub
        End If

        ' ReDim without Preserve replaces both arrays outright. The upper bound RowCount - 2
        ' leaves out the blank new-entry row that the grid keeps at the bottom. For example, 4
        ' grid rows give a bound of 2 and three saved entries. If only the blank row is left, the
        ' bound is -1 and both arrays become empty, so the next loadData fills the grid from the
        ' built-in list. If AllowUserToAddRows were turned off, this bound would leave out the
        ' last real entry.
        ReDim Form1.initial.e_userAgentDescription(DataGridView1.RowCount - 2)
        ' The body array gets the same upper bound as the description array, so the two stay
        ' parallel and equal in length. loadData depends on that when it reads both with one
        ' index.
        ReDim Form1.initial.e_userAgentBody(DataGridView1.RowCount - 2)
        ' The loop stops one short of the last row, which is the blank new-entry row.
        For i As Integer = 0 To DataGridView1.RowCount - 2
            ' A cell the user never typed into holds Nothing. Writing an empty string back lets
            ' ToString run below, and it also changes the grid itself while the dialog is closing.
            ' A row with only a description typed is saved with an empty body.
            If DataGridView1(0, i).Value Is Nothing Then
                ' Writing "" into the cell means the ToString calls below never see Nothing. Only
                ' columns 0 and 1 are checked, because the button columns are never read here.
                DataGridView1(0, i).Value = ""
            End If
            ' The body is checked separately from the description, so a row with a body but no
            ' description is saved with an empty description and its body kept.
            If DataGridView1(1, i).Value Is Nothing Then
                ' A row with a typed description but no body gets "" here. On the next loadData it
                ' comes back as an empty string, not Nothing.
                DataGridView1(1, i).Value = ""
            End If
            ' Index 0 is the description column and index 1 the body column, in the order the
            ' designer adds them.
            Form1.initial.e_userAgentDescription(i) = DataGridView1(0, i).Value.ToString
            ' The body is the value that the 選択 button shows.
            Form1.initial.e_userAgentBody(i) = DataGridView1(1, i).Value.ToString
        Next
    End Sub

    ''' <summary>
    ''' Saving runs on every close, whichever way the dialog is closed, and no path here discards
    ''' the edits. The close itself is never cancelled.
    ''' </summary>
    Private Sub FormUserAgent_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This handler sets nothing on e and does not look at e.CloseReason, so saving runs
        ' whether the dialog closes through its close box, a button or code. The rows are still
        ' present at this point, so saveData can read every cell.
        saveData()
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in each row header. For example, row index 0 shows "1", and the
    ''' blank new-entry row shows the value of RowCount.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) _
        Handles DataGridView1.CellPainting
        ' This suspends layout of the form (Me), not of the grid, and it is paired with the
        ' ResumeLayout at the end of the handler. No path in between exits early, so each call
        ' here is matched by that call.
        Me.SuspendLayout()
        ' A ColumnIndex below zero is the row-header column. A RowIndex below zero is the
        ' column-header row or the top-left cell, and those keep the default painting.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            ' Paints the default header first (background and border), then draws the number over
            ' it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ' Rectangle is a structure, so this is a copy, and the Inflate below shrinks only the
            ' copy, not e.CellBounds.
            Dim bounds As Rectangle = e.CellBounds
            ' Insets the text area by 2 pixels on each side, so the right-aligned number does not
            ' touch the header border.
            bounds.Inflate(-2, -2)
            ' The number is row index + 1. For example, index 9 shows "10". It is drawn with the
            ' cell style's font and fore color, so it follows whatever style the header uses.
            ' Right alignment keeps numbers of different lengths lined up on their last digit.
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, _
                bounds, e.CellStyle.ForeColor, _
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            ' Handled stops the grid from painting the header again over the number.
            e.Handled = True
        End If
        ' ResumeLayout(False) does not force a pending layout pass.
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Routes button clicks by the Name of the clicked column. Clicks on description or body cells
    ''' also arrive here, match no name and do nothing.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' RowIndex -1 is the column-header row, which has no entry to act on.
        If e.RowIndex < 0 Then
            ' A header click has no row to act on, and the branches below would pass -1 as a row
            ' index to the sort and select methods.
            Exit Sub
        End If
        ' sender is DataGridView1, the only grid whose CellContentClick this handler handles.
        Dim candidate As DataGridView = sender
        ' Each branch reads the column's Name again. Because the five names differ, at most one
        ' branch runs, and clicks on columns 0 and 1 fall through without effect.
        If candidate.Columns(e.ColumnIndex).Name = "選択" Then
            ' The row index is passed unchanged. The check for the blank new-entry row is done
            ' inside selectUserAgent, not here.
            selectUserAgent(e.RowIndex)
        ElseIf candidate.Columns(e.ColumnIndex).Name = "↑10" Then
            ' Moves are done by swapping cell values, so afterwards the clicked row holds a
            ' different entry.
            sortUp10(e.RowIndex)
        ElseIf candidate.Columns(e.ColumnIndex).Name = "↑" Then
            ' A single swap with the row above. sortUp does its own bounds check, so clicks on row
            ' 0 or the blank row change nothing.
            sortUp(e.RowIndex)
        ElseIf candidate.Columns(e.ColumnIndex).Name = "↓" Then
            ' A single swap with the row below. sortDown refuses the last real entry and the blank
            ' row, so no entry ever moves into the blank row.
            sortDown(e.RowIndex)
        ElseIf candidate.Columns(e.ColumnIndex).Name = "↓10" Then
            ' Ten single-row moves downward through sortDown10. The moved entry stops early if it
            ' reaches the last real row.
            sortDown10(e.RowIndex)
        End If

    End Sub

    ''' <summary>
    ''' Puts the body of the chosen row into the read-only TextUserAgentSelect. The description is
    ''' not used, and nothing else changes here.
    ''' </summary>
    Private Sub selectUserAgent(ByVal rowIndex As Integer)
        ' RowCount - 1 is the blank new-entry row. Clicking its 選択 button does nothing.
        If rowIndex >= DataGridView1.RowCount - 1 Then
            ' For example, with RowCount 5 the entries are rows 0 to 3 and the blank row is 4, so
            ' a click on row 4 returns here and the text box keeps its earlier content.
            Exit Sub
        End If
        ' A row whose body was never entered holds Nothing and shows as an empty box.
        If DataGridView1(1, rowIndex).Value Is Nothing Then
            ' An empty body replaces whatever text the box showed before, so the box always
            ' reflects the latest clicked row.
            TextUserAgentSelect.Text = ""
        Else
            ' ToString gives the typed or loaded string as it stands. The box receives a copy of
            ' the text, and later edits to the cell do not update it until 選択 is clicked again.
            TextUserAgentSelect.Text = DataGridView1(1, rowIndex).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Moves the entry at rowIndex upward one row at a time through sortUp. It stops when the entry
    ''' reaches row 0, or after 10 moves. For example, from row 20 it ends at row 10, and from row 5
    ''' it ends at row 0 after 5 moves.
    ''' </summary>
    Private Sub sortUp10(ByVal rowIndex As Integer)
        ' count holds the number of moves made so far. It is raised after each move, so it reaches
        ' 10 exactly when the tenth move is done.
        Dim count As Integer = 0
        ' The loop ends only through one of the two Exit Sub statements. Each pass lowers rowIndex
        ' by one and raises count by one, so it ends after at most ten passes.
        While True
            ' Each call swaps the entry one row up, or does nothing when rowIndex is 0 or the
            ' blank row, because sortUp checks its own bounds.
            sortUp(rowIndex)
            ' rowIndex follows the moved entry, which is now one row higher.
            rowIndex -= 1
            ' Stops once the entry is in row 0. Starting at rowIndex 0 does one sortUp that does
            ' nothing, then stops here at -1.
            If rowIndex <= 0 Then
                ' For example, from row 3 the moves take the entry to rows 2, 1 and 0, and this
                ' exit is taken after the third move with count still at 2.
                Exit Sub
            End If
            ' Counted only after the row-0 test, so an entry that reaches row 0 on the tenth move
            ' leaves through the row-0 exit rather than this one.
            count += 1
            ' From row 20, the tenth move leaves the entry at row 10 with count at 10, so the
            ' method stops there.
            If count >= 10 Then
                ' The entry stays where the tenth move put it. Clicking ↑10 again on its new row
                ' moves it further.
                Exit Sub
            End If
        End While
    End Sub

    ''' <summary>
    ''' Swaps the description and body of rowIndex with the row above. Only the cell values move:
    ''' the row objects, the current cell and the selection stay in place, so the highlight does not
    ''' follow the entry. The button columns hold no per-row values and need no swap.
    ''' </summary>
    Private Sub sortUp(ByVal rowIndex As Integer)
        ' Row 0 has no row above it, and the blank new-entry row at RowCount - 1 holds no entry.
        If rowIndex = 0 OrElse rowIndex >= DataGridView1.RowCount - 1 Then
            ' Without this check, row 0 would read index -1 below, and the blank row's swap would
            ' move an entry into it and its Nothing values into the last real entry.
            Exit Sub
        End If
        ' Values are held as Object, so a Nothing cell moves as Nothing instead of turning into an
        ' empty string.
        Dim explanaiton As Object = DataGridView1(0, rowIndex - 1).Value
        ' Both values of the upper row are saved first, because the next two lines overwrite them.
        Dim agentString As Object = DataGridView1(1, rowIndex - 1).Value
        ' The upper row's description now comes from the clicked row.
        DataGridView1(0, rowIndex - 1).Value = DataGridView1(0, rowIndex).Value
        ' The upper row's body now comes from the clicked row, so the whole entry has moved up one
        ' row.
        DataGridView1(1, rowIndex - 1).Value = DataGridView1(1, rowIndex).Value
        ' The saved description from the upper row drops into the clicked row.
        DataGridView1(0, rowIndex).Value = explanaiton
        ' The saved body from the upper row completes the swap. The selection highlight stays on
        ' the clicked row, which now holds the other entry.
        DataGridView1(1, rowIndex).Value = agentString
    End Sub

    ''' <summary>
    ''' Swaps the description and body of rowIndex with the row below. As in sortUp, only the values
    ''' move.
    ''' </summary>
    Private Sub sortDown(ByVal rowIndex As Integer)
        ' The last real entry is at RowCount - 2 and the blank new-entry row is at RowCount - 1.
        ' Both are excluded, so an entry is never swapped into the blank row. For example, with
        ' RowCount 5 the entries are rows 0 to 3, and calls for rows 3 and 4 do nothing.
        If rowIndex >= DataGridView1.RowCount - 2 Then
            Exit Sub
        End If
        ' Both values of the lower row are saved first, because the next two lines overwrite them.
        ' rowIndex + 1 is at most RowCount - 2 here, so it is always a real entry.
        Dim explanaiton As Object = DataGridView1(0, rowIndex + 1).Value
        ' The lower row's body, held as Object so Nothing stays Nothing.
        Dim agentString As Object = DataGridView1(1, rowIndex + 1).Value
        ' The lower row's description now comes from the clicked row.
        DataGridView1(0, rowIndex + 1).Value = DataGridView1(0, rowIndex).Value
        ' The lower row's body now comes from the clicked row, so the entry has moved down one
        ' row.
        DataGridView1(1, rowIndex + 1).Value = DataGridView1(1, rowIndex).Value
        ' The saved description from the lower row moves up into the clicked row.
        DataGridView1(0, rowIndex).Value = explanaiton
        ' The saved body from the lower row completes the swap.
        DataGridView1(1, rowIndex).Value = agentString
    End Sub

    ''' <summary>
    ''' Calls sortDown 10 times, since i runs from 0 to 9 inclusive. Once the entry reaches the
    ''' last real row, the remaining calls do nothing. For example, with 29 entries (RowCount 30),
    ''' from row 25 it ends at row 28 after 3 real moves, and from row 5 it ends at row 15.
    ''' </summary>
    Private Sub sortDown10(ByVal rowIndex As Integer)
        ' There is no early exit, unlike sortUp10, so all ten calls are made even after the entry
        ' reaches the last real row. The extra calls return at sortDown's bounds check.
        For i As Integer = 0 To 9
            ' rowIndex is raised after every call, whether or not sortDown moved anything. Once
            ' the entry reaches the last real row, every later call starts at or beyond RowCount -
            ' 2 and returns at once.
            sortDown(rowIndex)
            ' rowIndex follows the moved entry, which is now one row lower.
            rowIndex += 1
        Next

    End Sub

    ''' <summary>
    ''' Appends the built-in pairs without clearing the grid, so both callers clear the rows first.
    ''' Form1.initial is not touched here; the list is stored only when the dialog closes.
    ''' </summary>
    Private Sub setInitialData()
        ' Each pair is a description followed by a body, and the grid shows the pairs in this
        ' order. A rectangular array literal requires every pair to hold exactly two strings. Some
        ' descriptions and bodies repeat, and the duplicates are kept.
        Dim initialData(,) As String = { _
                {"!既定", ""}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.0; MSN 2.5; Windows 95)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.0; Windows 95; DigExt);"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.0; Windows 95)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; MSN 2.5; MSN 2.5; Windows 98)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; MSN 2.5; Windows 95)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; MSN 2.5; Windows 98)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows 95)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows 95; Yahoo! JAPAN Version Windows 95/NT CD-ROM Edition 1.0.)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows 98)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows 98; BIGLOBE)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows 98; canoncopyer)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows 98; Compaq)"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.0; Windows 98; DigExt);"}, _
                {"IE4 Windows", "Mozilla/4.0 (compatible; MSIE 4.01; Windows NT)"}, _
                {"IE4 Macintosh", "Mozilla/4.0 (compatible; MSIE 4.01; Mac_PowerPC)"}, _
                {"IE4 Macintosh", "Mozilla/4.0 (compatible; MSIE 4.5; Mac_PowerPC)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; AOL 5.0; Windows 98; DigExt)2.26.2000 19:46:43 "}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; MSN 2.5; MSN 2.5; Windows 98; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; MSN 2.5; Windows 95; DigExt)3.2.2000 16:2:20 asdf"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; MSN 2.5; Windows 98)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; MSN 2.5; Windows 98; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95; DigExt; i-CABLE)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95; DigExt; ocnie5-1)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95; Yahoo! JAPAN Version Windows 95/NT CD-ROM Edition 1.0.)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 95; DigExt);"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; CNETHomeBuild051099)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; DigExt; ocnie5-1)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; wn_ie5_ja_v1)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; Yahoo! JAPAN Version Windows 95/NT CD-ROM Edition 1.0.; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows NT)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows NT; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; DigExt);"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.0; Windows 98; DigExt); Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1);"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.00; Windows 98"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; MSN 2.5; Windows 98)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows 95)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows 98)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows NT 5.0)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows NT 5.0; DigExt)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows NT 5.0; TUCOWS)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows NT)"}, _
                {"IE5 Windows", "Mozilla/4.0 (compatible; MSIE 5.01; Windows NT 5.0; .NET CLR 1.1.4322)"}, _
                {"IE5 Macintosh", "Mozilla/4.0 (compatible; MSIE 5.0; Mac_PowerPC)"}, _
                {"IE5 Macintosh", "Mozilla/4.0 (compatible; MSIE 5.16; Mac_PowerPC)"}, _
                {"IE5 Macintosh", "Mozilla/4.0 (compatible; MSIE 5.17; Mac_PowerPC)"}, _
                {"IE5 Macintosh", "Mozilla/4.0 (compatible; MSIE 5.22; Mac_PowerPC)"}, _
                {"IE5 Macintosh", "Mozilla/4.0 (compatible; MSIE 5.23; Mac_PowerPC)"}, _
                {"IE5.5 Windows", "Mozilla/4.0 (compatible; MSIE 5.5; Windows 95)"}, _
                {"IE5.5 Windows", "Mozilla/4.0 (compatible; MSIE 5.5; Windows 98)"}, _
                {"IE5.5 Windows", "Mozilla/4.0 (compatible; MSIE 5.5; Windows NT 5.0)"}, _
                {"IE5.5 Windows", "Mozilla/4.0 (compatible; MSIE 5.5; Windows NT 5.0; .NET CLR 1.0.3705)"}, _
                {"IE5.5 Windows", "Mozilla/4.0 (compatible; MSIE 5.5; Windows NT 5.0; .NET CLR 1.1.4322)"}, _
                {"IE5.5 Windows", "Mozilla/4.0 (compatible; MSIE 5.5; Windows NT 5.0; by TSG)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.0.3705; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322; .NET CLR 2.0.40607)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322; .NET CLR 2.0.40607; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322; NOKTURNAL KICKS ASS)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; FDM;"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon; .NET CLR 1.1.4322; .NET CLR 2.0.41115)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; .NET CLR 1"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows 98)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; AOL 9.0; Windows NT 5.1; iebar; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Win32);"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Win32); .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows 98; Hotbar 4.4.6.0)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows 98; Win 9x 4.90)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 4.0)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 4.0; BVG"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; .NET CLR 1.0.3705; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; .NET CLR 1.1.4322; FDM)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; {FF0C8E09-3C86-44CB-834A-B8CEEC80A1D7}; iOpus-I-M)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; i-Nav 3.0.1.0F; .NET CLR 1.0.3705; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; MathPlayer 2.0; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; Maxthon; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; T312461)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0;)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1);"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.0.3705; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; .NET CLR 2.0.40607)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Alexa Toolbar)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; BrowserBob)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; DFO-MPO Internet Explorer 6.0)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; ENGINE; Mozilla/4.0 (compatible; MSIE 6.0; Windows NT))"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; ESB{F40811EE-DF17-4BC9-8785-B362ABF34098}; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; FDM)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; FTDv3 Browser; .NET CLR 1.0.3705; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; FunWebProducts; .NET CLR 1.1.4322; .NET CLR 2.0.40607)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; FunWebProducts; AtHome033)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; HCI0449; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; i-NavFourF; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Maxthon;"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Maxthon; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; MyIE2; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; MyIE2; Maxthon; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Q312461; FunWebProducts; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; Woningstichting Den Helder; .NET CLR 1.0.3705)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.1.4322; .NET CLR 2.0.41115)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; MyIE2; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; MyIE2; Maxthon; .NET CLR 1.1.4322)"}, _
                {"IE6 Windows", "Mozilla/4.0 (compatible; MSIE 6.0; Windows XP)"}, _
                {"IE6 Windows", "MSIE 6.0; Windows 2000"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; InfoPath.1)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; SV1; .NET CLR 1.0.3705; .NET CLR 2.0.50727; .NET CLR 1.1.4322)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; SV1)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; .NET CLR 3.0.04506.30)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; SLCC1; .NET CLR 2.0.50727; Media Center PC 5.0; .NET CLR 3.0.04506)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; SLCC1; .NET CLR 2.0.50727; Media Center PC 5.0; .NET CLR 3.0.04506; InfoPath.1)"}, _
                {"IE7 Windows", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727)"}, _
                {"IE8 Windows", "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1; Trident/4.0; .NET CLR 2.0.50727; .NET CLR 3.0.04506.30; .NET CLR 3.0.04506.648)"}, _
                {"IE8 Windows", "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1; Trident/4.0; .NET CLR 2.0.50727; InfoPath.1"}, _
                {"IE8 Windows", "Mozilla/4.0 (compatible; GoogleToolbar 5.0.2124.2070; Windows 6.0; MSIE 8.0.6001.18241)"}, _
                {"IE8 Windows", "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1; Trident/4.0; EasyBits GO v1.0; InfoPath.1; .NET CLR 2.0.50727; .NET CLR 3.0.4506.2152; .NET CLR 3.5.30729)"}, _
                {"IE9 Windows", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0)"}, _
                {"IE9 Windows", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; Sleipnir/2.9.8)"}, _
                {"IE9 Windows", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.0; Trident/5.0)"}, _
                {"IE10 Windows", "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.1; Trident/6.0)"}, _
                {"IE10 Windows", "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; Win64; x64; Trident/6.0)"}, _
                {"IE10 Windows", "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; Trident/6.0)"}, _
                {"IE10 Windows", "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; WOW64; Trident/6.0)"}, _
                {"IE10 Windows", "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; ARM; Trident/6.0)"}, _
                {"Chrome Beta1", "Mozilla/5.0 (Windows; U; Windows NT 6.0; en-US) AppleWebKit/525.13 (KHTML, like Gecko) Chrome/0.2.149.27 Safari/525.13"}, _
                {"Chrome Beta1", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US) AppleWebKit/525.19 (KHTML, like Gecko) Chrome/1.0.154.48 Safari/525.19"}, _
                {"Chrome Ver2", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US) AppleWebKit/530.5 (KHTML, like Gecko) Chrome/2.0.172.33 Safari/530.5"}, _
                {"Chrome Ver3", "Mozilla/5.0 (Windows; U; Windows NT 6.0; en-US) AppleWebKit/532.0 (KHTML, like Gecko) Chrome/3.0.195.38 Safari/532.0"}, _
                {"Chrome Ver5", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_6_3; en-US) AppleWebKit/533.4 (KHTML, like Gecko) Chrome/5.0.375.55 Safari/533.4"}, _
                {"Chrome Ver6", "Mozilla/5.0 (X11; U; Linux i686; en-US) AppleWebKit/534.3 (KHTML, like Gecko) Chrome/6.0.472.63 Safari/534.3"}, _
                {"Chrome Ver6", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US) AppleWebKit/534.3 (KHTML, like Gecko) Chrome/6.0.472.55 Safari/534.3"}, _
                {"Chrome Ver7", "Mozilla/5.0 (Windows; U; Windows NT 6.1; en-US) AppleWebKit/534.7 (KHTML, like Gecko) Chrome/7.0.517.43 Safari/534.7"}, _
                {"Chrome Ver8", "Mozilla/5.0 (Windows; U; Windows NT 6.0; en-US) AppleWebKit/534.10 (KHTML, like Gecko) Chrome/8.0.552.224 Safari/534.10 ChromePlus/1.5.2.0"}, _
                {"Chrome Ver9", "Mozilla/5.0 (en-us) AppleWebKit/534.14 (KHTML, like Gecko; Google Wireless Transcoder) Chrome/9.0.597 Safari/534.14"}, _
                {"Chrome Ver10", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US) AppleWebKit/534.16 (KHTML, like Gecko) Chrome/10.0.648.151 Safari/534.16"}, _
                {"Chrome Ver11", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/534.24 (KHTML, like Gecko) Chrome/11.0.696.71 Safari/534.24"}, _
                {"Chrome Ver11", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/534.24 (KHTML, like Gecko) Iron/11.0.700.2 Chrome/11.0.700.2 Safari/534.24"}, _
                {"Chrome Ver11", "Mozilla/5.0 (Windows NT 6.1) AppleWebKit/534.24 (KHTML, like Gecko) Chrome/11.0.696.65 Safari/534.24"}, _
                {"Chrome Ver12", "Mozilla/5.0 (Windows NT 5.1) AppleWebKit/534.30 (KHTML, like Gecko) Chrome/12.0.742.122 Safari/534.30 ChromePlus/1.6.3.1"}, _
                {"Chrome Ver12", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/534.30 (KHTML, like Gecko) Chrome/12.0.742.112 Safari/534.30"}, _
                {"Chrome Ver13", "Mozilla/5.0 (Windows NT 6.1) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/13.0.782.107 Safari/535.1"}, _
                {"Chrome Ver13", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/535.1 (KHTML, like Gecko) RockMelt/0.9.64.361 Chrome/13.0.782.218 Safari/535.1"}, _
                {"Chrome Ver13", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/13.0.782.112 Safari/535.1"}, _
                {"Chrome Ver13", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/13.0.782.220 Safari/535.1"}, _
                {"Chrome Ver14", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/14.0.835.202 Safari/535.1"}, _
                {"Chrome Ver14", "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/535.1 (KHTML, like Gecko) Chrome/14.0.835.202 Safari/535.1"}, _
                {"Chrome Ver15", "Mozilla/5.0 (Windows NT 5.1) AppleWebKit/535.2 (KHTML, like Gecko) Chrome/15.0.874.120 Safari/535.2"}, _
                {"Chrome Ver15", "Mozilla/5.0 (X11; Linux i686) AppleWebKit/535.2 (KHTML, like Gecko) Ubuntu/10.04 Chromium/15.0.874.106 Chrome/15.0.874.106 Safari/535.2"}, _
                {"Chrome Ver15", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_7_2) AppleWebKit/535.2 (KHTML, like Gecko) Chrome/15.0.874.106 Safari/535.2"}, _
                {"Chrome Ver16", "Mozilla/5.0 (Windows NT 6.1; WOW64) AppleWebKit/535.7 (KHTML, like Gecko) Chrome/16.0.912.75 Safari/535.7"}, _
                {"Chrome Ver16", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/535.7 (KHTML, like Gecko) Chrome/16.0.912.75 Safari/535.7"}, _
                {"Chrome Ver23", "Mozilla/5.0 (Windows NT 5.1) AppleWebKit/537.11 (KHTML, like Gecko) Chrome/23.0.1271.97 Safari/537.11"}, _
                {"Lunascape", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; SLCC1; .NET CLR 2.0.50727; .NET CLR 3.5.30729; .NET CLR 3.0.30618; Lunascape 4.7.3)"}, _
                {"Lunascape", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; Lunascape 5.0 alpha2)"}, _
                {"Lunascape", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; Trident/4.0; .NET CLR 1.1.4322; .NET CLR 2.0.50727; InfoPath.1; .NET CLR 3.0.4506.2152; .NET CLR 3.5.30729; Lunascape 5.0 alpha2)"}, _
                {"Lunascape", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1) ; SLCC1; .NET CLR 2.0.50727; Media Center PC 5.0; .NET CLR 3.0.04506; Tablet PC 2.0; Lunascape 5.0 alpha2)"}, _
                {"Lunascape", "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; SLCC2; .NET CLR 2.0.50727; .NET CLR 3.5.30729; .NET CLR 3.0.30729; Media Center PC 6.0; MAGW; .NET4.0C; Lunascape 6.5.8.24780)"}, _
                {"Mozilla", "Mozilla/5.0 (Windows; U; Windows NT 5.0; ja-JP; rv:1.5) Gecko/20031007"}, _
                {"Mozilla", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.6) Gecko/20040113"}, _
                {"Mozilla", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-US; rv:1.7) Gecko/20040616"}, _
                {"Mozilla", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X Mach-O; en-US; rv:1.6) Gecko/20040113"}, _
                {"Mozilla", "Mozilla/5.0 (X11; U; Linux i686; ja-JP; rv:1.2.1) Gecko/20030225"}, _
                {"Mozilla", "Mozilla/5.0 (X11; U; Linux i686; ja-JP; rv:1.4.1) Gecko/20031030"}, _
                {"Mozilla", "Mozilla/5.0 (X11; U; FreeBSD i386; en-US; rv:1.7.1) Gecko/20040805"}, _
                {"Mozilla", "Mozilla/5.0 (X11; U; SunOS sun4u; ja-JP; rv:1.4) Gecko/20040414"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; rv:1.7.3) Gecko/20040913 Firefox/0.10"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.0; rv:1.7.3) Gecko/20040913 Firefox/0.10"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; rv:1.7.3) Gecko/20040913 Firefox/0.10"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; rv:1.7.3) Gecko/20041001 Firefox/0.10.1"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; rv:1.7.3) Gecko/20041001 Firefox/0.10.1"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.0; rv:1.7.3) Gecko/20041001 Firefox/0.10.1"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.2; rv:1.7.3) Gecko/20041001 Firefox/0.10.1"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ja-JP; rv:1.6) Gecko/20040206 Firefox/0.8"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Win98; en-US; rv:1.6) Gecko/20040206 Firefox/0.8"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; ja-JP; rv:1.6) Gecko/20040207 Firefox/0.8"}, _
                {"Firefox Beta", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X Mach-O; en-US; rv:1.6) Gecko/20040206 Firefox/0.8"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ja-JP; rv:1.7) Gecko/20040614 Firefox/0.9"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; es-ES; rv:1.7) Gecko/20040708 Firefox/0.9"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ja-JP; rv:1.7) Gecko/20040707 Firefox/0.9.2"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.7.5) Gecko/20041107 Firefox/0.9.2 StumbleUpon/1.994"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ja-JP; rv:1.7) Gecko/20040803 Firefox/0.9.3"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-US; rv:1.7) Gecko/20040803 Firefox/0.9.3"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7) Gecko/20040803 Firefox/0.9.3"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Win98; en-US; rv:1.7) Gecko/20040803 Firefox/0.9.3"}, _
                {"Firefox Beta", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-US; rv:1.7) Gecko/20040803 Firefox/0.9.3"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.4) Gecko/20040803 Firefox/0.9.3"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7) Gecko/20041013 Firefox/0.9.3 (Ubuntu)"}, _
                {"Firefox Beta", "Mozilla/5.0 (X11; U; Linux x86_64; en-US; rv:1.7) Gecko/20041013 Firefox/0.9.3 (Ubuntu)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X Mach-O; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Win 9x 4.90; nl-NL; rv:1.7.5) Gecko/20041202 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Win 9x 4.90; nl-NL; rv:1.7.5) Gecko/20041202 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Win98; nl-NL; rv:1.7.5) Gecko/20041202 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; de-DE; rv:1.7.5) Gecko/20041108 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; de-DE; rv:1.7.5) Gecko/20041122 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-GB; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-GB; rv:1.7.5) Gecko/20041110 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; fr-FR; rv:1.7.5) Gecko/20041108 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; it-IT; rv:1.7.5) Gecko/20041110 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; de-DE; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; de-DE; rv:1.7.5) Gecko/20041108 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; de-DE; rv:1.7.5) Gecko/20041122 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-GB; rv:1.7.5) Gecko/20041110 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0 StumbleUpon/1.999"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; es-ES; rv:1.7.5) Gecko/20041210 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; fr-FR; rv:1.7.5) Gecko/20041108 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; nl-NL; rv:1.7.5) Gecko/20041202 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; sv-SE; rv:1.7.5) Gecko/20041108 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.2; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.2; en-US; rv:1.8b) Gecko/20050212 Firefox/1.0+ (MOOX M3)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; WinNT4.0; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.0; en-US; rv:1.8b) Gecko/20050118 Firefox/1.0+"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.8b) Gecko/20050118 Firefox/1.0+"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; FreeBSD i386; en-US; rv:1.7.5) Gecko/20050103 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i386; en-US; rv:1.7.5) Gecko/20041109 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; de-DE; rv:1.7.5) Gecko/20041128 Firefox/1.0 (Debian package 1.0-4)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; ja-JP; rv:1.7.5) Gecko/20041108 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041111 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041111 Firefox/1.0 (Debian package 1.0-2)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041116 Firefox/1.0 (Ubuntu) (Ubuntu package 1.0-2ubuntu3)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041119 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041123 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041128 Firefox/1.0 (Debian package 1.0-4)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041130 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041214 Firefox/1.0 StumbleUpon/1.999"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20041219 Firefox/1.0 (Debian package 1.0+dfsg.1-1)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.5) Gecko/20050110 Firefox/1.0 (Debian package 1.0+dfsg.1-2)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux x86_64; en-US; rv:1.7.5) Gecko/20041107 Firefox/1.0"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; nl-NL; rv:1.7.5) Gecko/20050221 Firefox/1.0 (Ubuntu) (Ubuntu package 1.0+dfsg.1-6ubuntu1)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; rv:1.8b) Gecko/20050124 Firefox/1.0+"}, _
                {"Firefox 1.0", "Mozilla/5.0 (X11; U; Linux i686; en-US; rv:1.7.6) Gecko/20050306 Firefox/1.0.1 (Debian package 1.0.1-2)"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.7.6) Gecko/20050223 Firefox/1.0.1"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.7.6) Gecko/20050225 Firefox/1.0.1"}, _
                {"Firefox 1.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; de-DE; rv:1.7.6) Gecko/20050226 Firefox/1.0.1"}, _
                {"Firefox 2.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ja; rv:1.8.1.20) Gecko/20081217 Firefox/2.0.0.20"}, _
                {"Firefox 2.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.8.1.12) Gecko/20080201 Firefox/2.0.0.12"}, _
                {"Firefox 2.0", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X; ja-JP-mac; rv:1.8.1.20) Gecko/20081217 Firefox/2.0.0.20"}, _
                {"Firefox 3.0", "Mozilla/5.0 (Windows; U; Windows NT 5.1; ja; rv:1.9.0.6) Gecko/2009011913 Firefox/3.0.6"}, _
                {"Firefox 3.0", "Mozilla/5.0 (Windows; U; Windows NT 6.0; ja; rv:1.9.0.6) Gecko/2009011913 Firefox/3.0.6 (.NET CLR 3.5.30729)"}, _
                {"Firefox 3.0", "Mozilla/5.0 (Windows; U; Windows NT 6.0; ja; rv:1.9.0.17) Gecko/2009122116 Firefox/3.0.17 GTB6 (.NET CLR 3.5.30729)"}, _
                {"Firefox 3.0", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10.5; ja-JP-mac; rv:1.9.0.6) Gecko/2009011912 Firefox/3.0.6"}, _
                {"Firefox 3.0", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10.5; ja-JP-mac; rv:1.9.0.6) Gecko/2009011912 Firefox/3.0.6 GTB5"}, _
                {"Firefox 4.0", "Mozilla/5.0 (Windows NT 6.1; rv:2.0) Gecko/20100101 Firefox/4.0"}, _
                {"Firefox 4.0", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10.5; rv:2.0) Gecko/20100101 Firefox/4.0"}, _
                {"Firefox 5.0", "Mozilla/5.0 (Windows NT 6.1; WOW64; rv:5.0) Gecko/20100101 Firefox/5.0"}, _
                {"Firefox 5.0", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10.5; rv:5.0.1) Gecko/20100101 Firefox/5.0.1"}, _
                {"Firefox 6.0", "Mozilla/5.0 (Windows NT 5.1; rv:6.0) Gecko/20100101 Firefox/6.0"}, _
                {"Firefox 6.0", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10.6; rv:6.0.2) Gecko/20100101 Firefox/6.0.2"}, _
                {"Firefox 7.0", "Mozilla/5.0 (Windows NT 6.0; rv:7.0.1) Gecko/20100101 Firefox/7.0.1"}, _
                {"Firefox 7.0", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10.7; rv:7.0.1) Gecko/20100101 Firefox/7.0.1"}, _
                {"Firefox 8.0", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10.5; rv:8.0.1) Gecko/20100101 Firefox/8.0.1"}, _
                {"Firefox 9.0", "Mozilla/5.0 (Windows NT 6.1; WOW64; rv:9.0.1) Gecko/20100101 Firefox/9.0.1"}, _
                {"Firefox 9.0", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10.7; rv:9.0.1) Gecko/20100101 Firefox/9.0.1"}, _
                {"Firefox 17.0", "Mozilla/5.0 (Windows NT 5.1; rv:17.0) Gecko/20100101 Firefox/17.0"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/85.7 (KHTML, like Gecko) Safari/85.6 "}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/85.7 (KHTML, like Gecko) Safari/85.7"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; de-de) AppleWebKit/85.8.2 (KHTML, like Gecko) Safari/85.8"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; en-us) AppleWebKit/85.8.2 (KHTML, like Gecko) Safari/85.8.1"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; en-us) AppleWebKit/85.8.5 (KHTML, like Gecko) Safari/85.8"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/103u (KHTML, like Gecko) Safari/100.1"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/124 (KHTML, like Gecko) Safari/125.1"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/125.2 (KHTML, like Gecko) Safari/125.8"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/125.4 (KHTML, like Gecko) Safari/125.9"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; en-us) AppleWebKit/125.5.5 (KHTML, like Gecko) Safari/125.11"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; de-de) AppleWebKit/125.5.5 (KHTML, like Gecko) Safari/125.12"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; en-us) AppleWebKit/125.5.5 (KHTML, like Gecko) Safari/125.12"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; nl-nl) AppleWebKit/125.5.5 (KHTML, like Gecko) Safari/125.12"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; en) AppleWebKit/125.5.6 (KHTML, like Gecko) Safari/125.12"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/312.1 (KHTML, like Gecko) Safari/312"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/312.1.1 (KHTML, like Gecko) Safari/312"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/312.5 (KHTML, like Gecko) Safari/312.3"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/312.8 (KHTML, like Gecko) Safari/312.5"}, _
                {"Safari", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/312.8 (KHTML, like Gecko) Safari/312.6"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/412 (KHTML, like Gecko) Safari/412"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/412.6.2 (KHTML, like Gecko) Safari/125.11"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/412.6.2 (KHTML, like Gecko) Safari/412.2.2"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/412.7 (KHTML, like Gecko) Safari/412.5"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/416.11 (KHTML, like Gecko) Safari/416.12"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/418 (KHTML, like Gecko) Safari/417.9.2"}, _
                {"Safari Ver2", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X; ja-jp) AppleWebKit/418 (KHTML, like Gecko) Safari/417.9.3"}, _
                {"Safari Ver3.0", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/522.11.1 (KHTML, like Gecko) Version/3.0.3 Safari/522.12.1"}, _
                {"Safari Ver3.0", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X; ja-jp) AppleWebKit/523.10.3 (KHTML, like Gecko) Version/3.0.4 Safari/523.10"}, _
                {"Safari Ver3.0", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/523.10.6 (KHTML, like Gecko) Version/3.0.4 Safari/523.10.6"}, _
                {"Safari Ver3.0", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/523.12 (KHTML, like Gecko) Version/3.0.4 Safari/523.12"}, _
                {"Safari Ver3.0", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/523.12.2 (KHTML, like Gecko) Version/3.0.4 Safari/523.12.2"}, _
                {"Safari Ver3.1", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X 10_4_11; ja-jp) AppleWebKit/525.13 (KHTML, like Gecko) Version/3.1 Safari/525.13"}, _
                {"Safari Ver3.1", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_5_3; ja-jp) AppleWebKit/525.18 (KHTML, like Gecko) Version/3.1.1 Safari/525.20"}, _
                {"Safari Ver3.1", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X 10_4_11; ja-jp) AppleWebKit/525.18 (KHTML, like Gecko) Version/3.1.2 Safari/525.22"}, _
                {"Safari Ver3.2", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_5_5; ja-jp) AppleWebKit/525.26.2 (KHTML, like Gecko) Version/3.2 Safari/525.26.12"}, _
                {"Safari Ver3.2", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_5_6; ja-jp) AppleWebKit/525.27.1 (KHTML, like Gecko) Version/3.2.1 Safari/525.27.1"}, _
                {"Safari Ver3.4", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_5_6; ja-jp) AppleWebKit/528.16 (KHTML, like Gecko) Version/4.0 Safari/528.16"}, _
                {"Safari Ver3.4", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_6_2; ja-jp) AppleWebKit/531.21.8 (KHTML, like Gecko) Version/4.0.4 Safari/531.21.10"}, _
                {"Safari Ver3.4", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_6_3; ja-jp) AppleWebKit/531.21.11 (KHTML, like Gecko) Version/4.0.4 Safari/531.21.10"}, _
                {"Safari Ver5", "Mozilla/5.0 (Macintosh; U; Intel Mac OS X 10_6_3; ja-jp) AppleWebKit/533.16 (KHTML, like Gecko) Version/5.0 Safari/533.16"}, _
                {"Safari Ver5.1", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/534.52.7 (KHTML, like Gecko) Version/5.1.2 Safari/534.52.7"}, _
                {"Safari Ver5.1", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_6_8) AppleWebKit/534.57.2 (KHTML, like Gecko) Version/5.1.7 Safari/534.57.2"}, _
                {"Safari Ver5.1", "Mozilla/5.0 (Windows NT 5.1) AppleWebKit/534.57.2 (KHTML, like Gecko) Version/5.1.7 Safari/534.57.2"}, _
                {"Safari Ver6", "Mozilla/5.0 (Macintosh; Intel Mac OS X 10_8) AppleWebKit/536.25 (KHTML, like Gecko) Version/6.0 Safari/536.25"}, _
                {"Opera 8", "Opera/8.0 (X11; Linux i686; U; ja)"}, _
                {"Opera 8", "Opera/8.01 (Windows ME; U; ja)"}, _
                {"Opera 8", "Opera/8.01 (Windows NT 5.1; U; ja)"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Mac_PowerPC Mac OS X; ja) Opera 8.01"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; ja) Opera 8.01"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; tr) Opera 8.02"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; ja) Opera 8.02"}, _
                {"Opera 8", "Opera/8.5 (Windows NT 5.0; U; ja)"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; ja) Opera 8.5"}, _
                {"Opera 8", "Opera/8.51 (Windows NT 5.1; U; ja)"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; ja) Opera 8.51"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; de) Opera 8.52"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; pl) Opera 8.52"}, _
                {"Opera 8", "Mozilla/5.0 (Windows NT 5.1; U; ja) Opera 8.52"}, _
                {"Opera 8", "Opera/8.53 (Windows NT 5.1; U; ja)"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; ja) Opera 8.53"}, _
                {"Opera 8", "Opera/8.54 (Windows NT 5.1; U; ja)"}, _
                {"Opera 8", "Opera/8.54 (Windows NT 5.0; U; ja)"}, _
                {"Opera 8", "Mozilla/5.0 (X11; Linux i686; U; cs) Opera 8.54"}, _
                {"Opera 8", "Mozilla/4.0 (compatible; MSIE 6.0; KDDI-SA39) Opera 8.60 [ja]"}, _
                {"Opera 9", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.0; ja) Opera 9.00"}, _
                {"Opera 9", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; en) Opera 9.00"}, _
                {"Opera 9", "Opera/9.00 (Windows NT 5.1; U; ja)"}, _
                {"Opera 9", "Opera/9.0 (Windows NT 5.1; U; en)"}, _
                {"Opera 9", "Opera/9.00 (Macintosh; PPC Mac OS X; U; ja)"}, _
                {"Opera 9", "Opera/9.02 (Macintosh; PPC Mac OS X; U; ja)"}, _
                {"Opera 9", "Opera/9.02 (Windows NT 5.1; U; zh-tw)"}, _
                {"Opera 9", "Opera/9.10 (Windows NT 6.0; U; ja)"}, _
                {"Opera 9", "Opera/9.21 (Windows NT 6.0; U; ja)"}, _
                {"Opera 9", "Opera/9.22 (Windows NT 5.1; U; ja)"}, _
                {"Opera 9", "Opera/9.23 (Windows NT 5.1; U; ja)"}, _
                {"Opera 9", "Opera/9.23 (Windows ME; U; ja)"}, _
                {"Opera 9", "Opera/9.26 (Windows NT 5.1; U; ja)"}, _
                {"Opera 9", "Opera/9.51 (Windows NT 5.1; U; ja)"}, _
                {"Opera 9", "Opera/9.52 (Macintosh; Intel Mac OS X; U; ja)"}, _
                {"Opera 9", "Opera/9.52 (Windows NT 5.1; U; ja)"}, _
                {"Opera 9", "Opera/9.60 (Macintosh; Intel Mac OS X; U; ja) Presto/2.1.1"}, _
                {"Opera 9", "Opera/9.60 (Windows NT 5.1; U; ja) Presto/2.1.1"}, _
                {"Opera 9", "Opera/9.61 (Windows NT 5.1; U; ja) Presto/2.1.1"}, _
                {"Opera 9", "Opera/9.62 (Windows NT 5.1; U; ja) Presto/2.1.1"}, _
                {"Opera 10", "Mozilla/4.0 (compatible; MSIE 6.0; X11; Linux i686; ja) Opera 10.10"}, _
                {"Opera 12", "Opera/9.80 (Windows NT 5.1; U; ja) Presto/2.10.289 Version/12.01"}, _
                {"Konqueror", "Konqueror/3.1; (Konqueror/3.1; i686 Linux;;datecode)"}, _
                {"Konqueror", "Mozilla/5.0 (compatible; Konqueror/3.1; Linux 2.6.5-1.358; X11; i686; , ja_JP.UTF-8, ja_JP, ja)"}, _
                {"Konqueror", "Mozilla/5.0 (compatible; Konqueror/3.2; Linux) (KHTML, like Gecko)"}, _
                {"Konqueror", "Mozilla/5.0 (compatible; Konqueror/3.2; Linux; X11) (KHTML, like Gecko)"}, _
                {"Konqueror", "Mozilla/5.0 (compatible; konqueror/3.3; linux 2.4.21-243-smp46) (KHTML, like Gecko)"}, _
                {"Konqueror", "Mozilla/5.0 (compatible; Konqueror/3.3; Linux) (KHTML, like Gecko)"}, _
                {"Dreampassport", "Mozilla/3.0 (DreamPassport/2.0)"}, _
                {"Dreampassport", "Mozilla/3.0 (DreamPassport/2.1)"}, _
                {"Dreampassport", "Mozilla/3.0 (DreamPassport/2.1; SEGA/ROOMMANIA203)"}, _
                {"Hot Java Browser", "Mozilla/3.0 (PowerPC [ja] Mac OS 8.1; Sun)"}, _
                {"BTRON（超漢字）", "Mozilla/2.0 (BTRON Basic Browser Version 1.0 Beta; B-right/V)"}, _
                {"iCab", "iCab J/Pre1.9 (Macintosh; I; PPC)"}, _
                {"iCab", "iCab J/2.9.8 (Macintosh; U; PPC)"}, _
                {"iCab", "Mozilla/4.5 (compatible; iCab 2.9.8; Macintosh; U; PPC)"}, _
                {"iCab", "Mozilla/4.5 (compatible; iCab 2.9.8; Macintosh; U; PPC; Mac OS X)"}, _
                {"Lynx", "Lynx/2.8.5rel.1 libwww-FM/2.14 SSL-MM/1.4.1 GNUTLS/1.0.16"}, _
                {"Sleipnir", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; .NET CLR 1.0.3705; .NET CLR 1.1.4322; Media Center PC 4.0) Sleipnir/2.30"}, _
                {"Sleipnir", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; SV1; .NET CLR 1.1.4322; .NET CLR 2.0.50727; InfoPath.1) Sleipnir/2.41"}, _
                {"Sleipnir", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322) Sleipnir/2.41"}, _
                {"Sleipnir", "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 5.1; InfoPath.1; .NET CLR 2.0.50727) Sleipnir/2.5.17"}, _
                {"シイラ", "Mozilla/5.0 (Macintosh; U; PPC Mac OS X; ja-jp) AppleWebKit/312.8 (KHTML, like Gecko) Shiira/1.2.1 Safari/125"}, _
                {"Adobe Acrobat", "Mozilla/3.0 (compatible; WebCapture 1.0; Windows)"}, _
                {"Adobe Acrobat", "Mozilla/4.0 (compatible; WebCapture 3.0; Macintosh)"}, _
                {"Adobe Bridge CS3", "Mozilla/4.0 (compatible; MSIE 6.0; Mac_PowerPC; Bridge/2.1.1.9; ja) Opera 9.20"}, _
                {"ロボット(検索エンジン)", "Googlebot/2.1 (+http://www.google.com/bot.html)"}, _
                {"ロボット(検索エンジン)", "Mozilla/5.0 (compatible; Yahoo! Slurp; http://help.yahoo.com/help/us/ysearch/slurp)"}, _
                {"ロボット(検索エンジン)", "msnbot/0.11 (+http://search.msn.com/msnbot.htm)"}, _
                {"ロボット(検索エンジン)", "msnbot/0.3 (+http://search.msn.com/msnbot.htm)"}, _
                {"ロボット(検索エンジン)", "msnbot/1.0 (+http://search.msn.com/msnbot.htm)"}, _
                {"ロボット(検索エンジン)", "proodleBot (www.proodle.com)"}, _
                {"ロボット(検索エンジン)", "psbot/0.1 (+http://www.picsearch.com/bot.html)"}, _
                {"ロボット(検索エンジン)", "ScSpider/0.2"}, _
                {"ロボット(検索エンジン)", "TutorGigBot/1.5 ( +http://www.tutorgig.info )"}, _
                {"ロボット(検索エンジン)", "YottaShopping_Bot/4.12 (+http://www.yottashopping.com) Shopping Search Engine"}, _
                {"ロボット(検索エンジン)", "Faxobot/1.0"}, _
                {"ロボット(検索エンジン)", "Gigabot/2.0"}, _
                {"ロボット(検索エンジン)", "MJ12bot/v0.8.7 (http://www.majestic12.co.uk/projects/dsearch/mj12bot.php?V=v0.8.7&NID=B0E44C4EE98B33C4&MID=EE1DD60ABC2AE863&BID=4B63485ECF966068726CCEAA8B8D2509&+)"}, _
                {"ロボット(検索エンジン)", "Mozilla/2.0 (compatible; Ask Jeeves/Teoma; +http://about.ask.com/en/docs/about/webmasters.shtml)"}, _
                {"Wii", "Opera/9.10 (Nintendo Wii; U; ; 1621; ja)"}, _
            {"ゲームボーイ(Game Boy)", "Mech.Mozilla/20.02 (Nintendo GameBoy; U) [ja]"}, _
                {"Nintendo DS ブラウザ", "Mozilla/4.0 (compatible; MSIE 6.0; Nitro) Opera 8.50 [ja]"}, _
                {"PSP(PlayStation Portable)", "Mozilla/4.0 (PSP PlayStation Portable); 2.00)"}, _
                {"PlayStation 2", "Mozilla/4.0 (PS2; PlayStation BB Navigator 1.0) NetFront/3.0"}, _
                {"PlayStation 3", "Mozilla/5.0 (PLAYSTATION 3; 1.00)"}, _
                {"X01HT", "Mozilla/5.0 (PDA; NF34PPC/1.0; like Gecko) NetFront/3.4"}, _
                {"iPhone/iOS", "Mozilla/5.0 (iPhone; U; CPU like Mac OS X; en) AppleWebKit/420+ (KHTML, like Gecko) Version/3.0 Mobile/1C28 Safari/419.3"}, _
                {"iPhone/iOS2", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 2_0 like Mac OS X; ja-jp) AppleWebKit/525.18.1 (KHTML, like Gecko) Version/3.1.1 Mobile/5A347 Safari/52"}, _
                {"iPhone/iOS2", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 2_0 like Mac OS X; ja-jp) AppleWebKit/525.18.1 (KHTML, like Gecko) Version/3.1.1 Mobile/5A345 Safari/525.20"}, _
                {"iPhone/iOS2", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 2_0_1 like Mac OS X; ja-jp) AppleWebKit/525.18.1 (KHTML, like Gecko) Version/3.1.1 Mobile/5B108 Safari/525.20"}, _
                {"iPhone/iOS2", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 2_1 like Mac OS X; ja-jp) AppleWebKit/525.18.1 (KHTML, like Gecko) Version/3.1.1 Mobile/5F136 Safari/525.20"}, _
                {"iPhone/iOS3", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 3_0 like Mac OS X; en-us) AppleWebKit/528.18 (KHTML, like Gecko) Version/4.0 Mobile/7A341 Safari/528.16"}, _
                {"iPhone/iOS3", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 3_1_3 like Mac OS X; ja-jp) AppleWebKit/528.18 (KHTML, like Gecko) Version/4.0 Mobile/7E18 Safari/528.16"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_0_1 like Mac OS X; ja-jp) AppleWebKit/532.9 (KHTML, like Gecko) Version/4.0.5 Mobile/8A306 Safari/6531.22.7"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_0_2 like Mac OS X; ja-jp) AppleWebKit/532.9 (KHTML, like Gecko) Version/4.0.5 Mobile/8A400 Safari/6531.22.7"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_1 like Mac OS X; ja-jp) AppleWebKit/532.9 (KHTML, like Gecko) Version/4.0.5 Mobile/8B117 Safari/6531.22.7"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_2_1 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8C148 Safari/6533.18.5"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_3 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8F190 Safari/6533.18.5"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_3_1 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8G4 Safari/6533.18.5"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_3_2 like Mac OS X; en-us) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8H7 Safari/6533.18.5"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_3_3 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8J2 Safari/6533.18.5"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_3_4 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8K2 Safari/6533.18.5"}, _
                {"iPhone/iOS4", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 4_3_5 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Mobile/8L1"}, _
                {"iPhone/iOS5", "Mozilla/5.0 (iPhone; U; CPU iPhone OS 5_0 like Mac OS X) AppleWebKit/534.46 (KHTML, like Gecko) Mobile/9A334 Safari/7534.48.3"}, _
                {"iPhone/iOS5", "Mozilla/5.0 (iPhone; CPU iPhone OS 5_0_1 like Mac OS X) AppleWebKit/534.46 (KHTML, like Gecko) Mobile/9A405 Safari/7534.48.3"}, _
                {"iPhone/iOS5", "Mozilla/5.0 (iPhone; CPU iPhone OS 5_1_1 like Mac OS X) AppleWebKit/534.46 (KHTML, like Gecko) Version/5.1 Mobile/9B206 Safari/7534.48.3"}, _
                {"iPhone/iOS6", "Mozilla/5.0 (iPhone; CPU iPhone OS 6_0 like Mac OS X) AppleWebKit/536.26 (KHTML, like Gecko) Version/6.0 Mobile/10A403 Safari/8536.25"}, _
                {"iPod/iOS2", "Mozilla/5.0 (iPod; U; CPU like Mac OS X; en) AppleWebKit/420.1 (KHTML, like Gecko) Version/3.0 Mobile/3A100a Safari/419.3"}, _
                {"iPod/iOS2", "Mozilla/5.0 (iPod; U; CPU iPhone OS 2_1 like Mac OS X; ja-jp) AppleWebKit/525.18.1 (KHTML, like Gecko) Version/3.1.1 Mobile/5F137 Safari/525.20"}, _
                {"iPod/iOS4", "Mozilla/5.0 (iPod; U; CPU iPhone OS 4_1 like Mac OS X; ja-jp) AppleWebKit/532.9 (KHTML, like Gecko) Version/4.0.5 Mobile/8B118 Safari/6531.22.7"}, _
                {"iPod/iOS4", "Mozilla/5.0 (iPod; U; CPU iPhone OS 4_2_1 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8C148 Safari/6533.18.5"}, _
                {"iPod/iOS4", "Mozilla/5.0 (iPod; U; CPU iPhone OS 4_3_5 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8L1 Safari/6533.18.5"}, _
                {"iPod/iOS5", "Mozilla/5.0 (iPod; CPU iPhone OS 5_0_1 like Mac OS X) AppleWebKit/534.46 (KHTML, like Gecko) Version/5.1 Mobile/9A405 Safari/7534.48.3"}, _
                {"iPad/iOS3", "Mozilla/5.0 (iPad; U; CPU OS 3_2 like Mac OS X; en-us) AppleWebKit/531.21.10 (KHTML, like Gecko) Version/4.0.4 Mobile/7B367 Safari/531.21.10"}, _
                {"iPad/iOS3", "Mozilla/5.0 (iPad; U; CPU OS 3_2_1 like Mac OS X; en-us) AppleWebKit/531.21.10 (KHTML, like Gecko) Mobile/7B405"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_2 like Mac OS X; zh-cn) AppleWebKit/533.17.9 (KHTML, like Gecko) Mobile/8C134"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_3 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8F190 Safari/6533.18.5"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_3_1 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8G4 Safari/6533.18.5"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_3_2 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8H7 Safari/6533.18.5"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_3_3 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8J2 Safari/6533.18.5"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_3_4 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8K2 Safari/6533.18.5"}, _
                {"iPad/iOS4", "Mozilla/5.0 (iPad; U; CPU OS 4_3_5 like Mac OS X; ja-jp) AppleWebKit/533.17.9 (KHTML, like Gecko) Version/5.0.2 Mobile/8L1 Safari/6533.18.5"}, _
                {"iPad/iOS5", "Mozilla/5.0 (iPad; CPU OS 5_0_1 like Mac OS X) AppleWebKit/534.46 (KHTML, like Gecko) Version/5.1 Mobile/9A405 Safari/7534.48.3"}, _
                {"iPad/iOS5", "Mozilla/5.0 (iPad; CPU OS 5_1_1 like Mac OS X) AppleWebKit/534.46 (KHTML, like Gecko) Version/5.1 Mobile/9B206 Safari/7534.48.3"}, _
                {"iPad/iOS6", "Mozilla/5.0 (iPad; CPU OS 6_0 like Mac OS X) AppleWebKit/536.26 (KHTML, like Gecko) Version/6.0 Mobile/10A403 Safari/8536.25"}, _
                {"Android OS 1.5", "Mozilla/5.0 (Linux; U; Android 1.5; ja-jp; GDDJ-09 Build/CDB56) AppleWebKit/528.5+ (KHTML, like Gecko) Version/3.1.2 Mobile Safari/525.20.1"}, _
                {"Android OS 1.6", "Mozilla/5.0 (Linux; U; Android 1.6; ja-jp; IS01 Build/S3082) AppleWebKit/528.5+ (KHTML, like Gecko) Version/3.1.2 Mobile Safari/525.20.1"}, _
                {"Android OS 1.6", "Mozilla/5.0 (Linux; U; Android 1.6; ja-jp; IS01 Build/SA180) AppleWebKit/528.5+ (KHTML, like Gecko) Version/3.1.2 Mobile Safari/525.20.1"}, _
                {"Android OS 1.6", "Mozilla/5.0 (Linux; U; Android 1.6; ja-jp; Docomo HT-03A Build/DRD08) AppleWebKit/528.5+ (KHTML, like Gecko) Version/3.1.2 Mobile Safari/525.20.1"}, _
                {"Android OS 1.6", "Mozilla/5.0 (Linux; U; Android 1.6; ja-jp; SonyEricssonSO-01B Build/R1EA029) AppleWebKit/528.5+ (KHTML, like Gecko) Version/3.1.2 Mobile Safari/525.20.1"}, _
                {"Android OS 1.6", "Mozilla/5.0 (Linux; U; Android 1.6; ja-jp; generic Build/Donut) AppleWebKit/528.5+ (KHTML, like Gecko) Version/3.1.2 Mobile Safari/525.20.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.1-update1; ja-jp; SonyEricssonSO-01B Build/2.0.2.B.0.29) AppleWebKit/530.17 (KHTML, like Gecko) Version/4.0 Mobile Safari/530.17"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.2.1; ja-jp; Full Android Build/MASTER) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.2.1; ja-jp; IS03 Build/S9090) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.3; ja-jp; SC-02C Build/GINGERBREAD) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.3; ja-jp; INFOBAR A01 Build/S9081) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.3; ja-jp; 001HT Build/GRI40) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.3; ja-jp; SonyEricssonX10i Build/3.0.1.G.0.75) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.4; ja-jp; SonyEricssonIS11S Build/4.0.1.B.0.112) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.4; ja-jp; IS05 Build/S9290) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.5; ja-jp; F-05D Build/F0001) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 2.x", "Mozilla/5.0 (Linux; U; Android 2.3.5; ja-jp; T-01D Build/F0001) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Mobile Safari/533.1"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.0.1; ja-jp; MZ604 Build/H.6.2-20) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.1; en-us; K1 Build/HMJ37) AppleWebKit/534.13(KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.1; ja-jp; AT100 Build/HMJ37) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.1; ja-jp; Sony Tablet S Build/THMAS10000) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.2; ja-jp; SC-01D Build/MASTER) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.2; ja-jp; AT1S0 Build/HTJ85B) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.2; ja-jp; F-01D Build/F0001) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.2; ja-jp; Sony Tablet S Build/THMAS11000) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.2; ja-jp; A01SH Build/HTJ85B) AppleWebKit/533.1 (KHTML, like Gecko) Version/4.0 Safari/533.1"}, _
                {"Android OS 3.x", "Mozilla/5.0 (Linux; U; Android 3.2.1; ja-jp; Transformer TF101 Build/HTK75) AppleWebKit/534.13 (KHTML, like Gecko) Version/4.0 Safari/534.13"}, _
                {"Android OS 4.x", "Mozilla/5.0 (Linux; U; Android 4.0.1; ja-jp; Galaxy Nexus Build/ITL41D) AppleWebKit/534.30 (KHTML, like Gecko) Version/4.0 Mobile Safari/534.30"}, _
                {"Android/Opera", "Opera/9.80 (Android 2.3.3; Linux; Opera Mobi/ADR-1111101157; U; ja) Presto/2.9.201 Version/11.50"}, _
                {"Android/Opera", "Opera/9.80 (Android 3.2.1; Linux; Opera Tablet/ADR-1109081720; U; ja) Presto/2.8.149 Version/11.10"}, _
                {"Android/FireFox", "Mozilla/5.0 (Android; Linux armv7l; rv:9.0) Gecko/20111216 Firefox/9.0 Fennec/9.0"}, _
                {"WindowsPhone OS6.x", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; KDDI-TS01; Windows Phone 6.5.3.5)"}, _
                {"WindowsPhone OS7.x", "Mozilla/5.0 (compatible; MSIE 9.0; Windows Phone OS 7.5; Trident/5.0; IEMobile/9.0; FujitsuToshibaMobileCommun; IS12T; KDDI)"}, _
            {"BlackBerry 9000", "BlackBerry9000/4.6.0.294 Profile/MIDP-2.0 Configuration/CLDC-1.1 VendorID/220"}, _
            {"BlackBerry 9300", "BlackBerry9300/5.0.0.1007 Profile/MIDP-2.1 Configuration/CLDC-1.1 VendorID/220"}, _
            {"BlackBerry 9700", "BlackBerry9700/5.0.0.1014 Profile/MIDP-2.1 Configuration/CLDC-1.1 VendorID/220"}, _
            {"BlackBerry 9700", "Mozilla/5.0 (BlackBerry; U; BlackBerry 9700; ja) AppleWebKit/534.8+ (KHTML, like Gecko) Version/6.0.0.570 Mobile Safari/534.8+"}, _
            {"BlackBerry 9780", "Mozilla/5.0 (BlackBerry; U; BlackBerry 9780; ja) AppleWebKit/534.8+ (KHTML, like Gecko) Version/6.0.0.587 Mobile Safari/534.8+"}, _
           {"BlackBerry 9900", "Mozilla/5.0 (BlackBerry; U; BlackBerry 9900; ja) AppleWebKit/534.11+ (KHTML, like Gecko) Version/7.1.0.74 Mobile Safari/534.11+"}, _
                {"BlackBerry Opera", "Opera/9.80 (BlackBerry; Opera Mini/6.1.25376/26.958; U; en) Presto/2.8.119 Version/10.54"}, _
                {"Symbian OS3", "Mozilla/5.0 (Symbian/3; Series60/5.2 NokiaN8-00/013.016; Profile/MIDP-2.1 Configuration/CLDC-1.1 ) AppleWebKit/525 (KHTML, like Gecko) Version/3.0 BrowserNG/7.2.8.10 3gpp-gba"}, _
                {"Symbian OS3", "Mozilla/5.0 (Symbian/3; Series60/5.2 NokiaN8-00/012.002; Profile/MIDP-2.1 Configuration/CLDC-1.1 ) AppleWebKit/533.4 (KHTML, like Gecko) NokiaBrowser/7.3.0 Mobile Safari/533.4 3gpp-gba"}, _
                {"Symbian OS3", "Mozilla/5.0 (Symbian/3; Series60/5.3 Nokia701/111.020.0307; Profile/MIDP-2.1 Configuration/CLDC-1.1 ) AppleWebKit/533.4 (KHTML, like Gecko) NokiaBrowser/7.4.1.14 Mobile Safari/533.4 3gpp-gba"}, _
                {"Symbian OS6", "Nokia6600/1.0 (4.03.24) SymbianOS/6.1 Series60/2.0 Profile/MIDP-2.0 Configuration/CLDC-1.0"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.1; U; [en]; SymbianOS/91 Series60/3.0) AppleWebkit/413 (KHTML, like Gecko) Safari/413"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.1; U; [en]; Series60/3.0 NokiaE60/4.06.0) AppleWebKit/413 (KHTML, like Gecko) Safari/413"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.2; U; Series60/3.1 NokiaN95/10.0.018; Profile/MIDP-2.0 Configuration/CLDC-1.1) AppleWebKit/413 (KHTML, like Gecko) Safari/413"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.3; Series60/3.2 NokiaE5-00.2/071.003; Profile/MIDP-2.1 Configuration/CLDC-1.1 ) AppleWebKit/533.4 (KHTML, like Gecko) NokiaBrowser/7.3.1.26 Mobile Safari/533.4 3gpp-gba"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.3; U; Series60/3.2 NokiaE75-1/110.48.125 Profile/MIDP-2.1 Configuration/CLDC-1.1 ) AppleWebKit/413 (KHTML, like Gecko) Safari/413"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.4; U; Series60/5.0 Nokia5800d-1/21.0.025; Profile/MIDP-2.1 Configuration/CLDC-1.1 ) AppleWebKit/413 (KHTML, like Gecko) Safari/413"}, _
                {"Symbian OS9", "Mozilla/5.0 (SymbianOS/9.4; Series60/5.0 NokiaN97-1/12.0.024; Profile/MIDP-2.1 Configuration/CLDC-1.1; en-us) AppleWebKit/525 (KHTML, like Gecko) BrowserNG/7.1.12344"}}


        ' GetLength(0) is the number of pairs. Index 0 of each pair goes to the description column
        ' and index 1 to the body column.
        For i As Integer = 0 To initialData.GetLength(0) - 1
            ' Each Add lands above the blank new-entry row.
            DataGridView1.Rows.Add(initialData(i, 0), initialData(i, 1))

        Next
    End Sub

End Class
