''' <summary>
''' Shows a panel of buttons that each post a stored string through ClientHwnd, and lets the user
''' edit those strings and the panel's layout. Settings live in Form1.initial. loadData copies them
''' into the controls on first load, saveData writes the grid back, and the check boxes write
''' through as they change. applyButton turns the saved name list into buttons, and setButtonSize
''' and setButtonDirection lay them out. getHwnd picks a screen point from a browser in Form1.webTab
''' to create the ClientHwnd that strButton_Click posts through. Leaving a tab reruns the matching
''' steps, and closing the form stores the grid, size, reference and offsets.
''' </summary>
Public Class FormStrPanel
    ''' <summary>
    ''' Guards Load so the grid columns, buttons and handle are built only once, even if Load is
    ''' raised again.
    ''' </summary>
    Dim first As Boolean = True
    ''' <summary>
    ''' Tab that was selected before the current change. TabControl1_SelectedIndexChanged uses it to
    ''' decide what to rebuild, since the event only reports the new tab.
    ''' </summary>
    Dim lastSelectedIndex As Integer
    ''' <summary>
    ''' Entry buttons sit at indices 0 to Length-1 of the name list, and the reload button takes the
    ''' final slot. applyButton rebuilds the whole array.
    ''' </summary>
    Dim strButton() As Button
    ''' <summary>
    ''' Target that strButton_Click posts text and keys to. It is replaced each time getHwnd runs.
    ''' </summary>
    Dim chw As ClientHwnd

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub FormStrPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If first Then
            ' Four move buttons per row. CellContentClick dispatches on these Name values, so they
            ' must match the strings compared there.
            Dim dgvb As DataGridViewButtonColumn = New DataGridViewButtonColumn
            dgvb.Name = "↑10"
            dgvb.UseColumnTextForButtonValue = True
            dgvb.Text = "↑10"
            DataGridView1.Columns.Add(dgvb)
            Dim dgvb2 As DataGridViewButtonColumn = New DataGridViewButtonColumn
            dgvb2.Name = "↑"
            dgvb2.UseColumnTextForButtonValue = True
            dgvb2.Text = "↑"
            DataGridView1.Columns.Add(dgvb2)
            Dim dgvb3 As DataGridViewButtonColumn = New DataGridViewButtonColumn
            dgvb3.Name = "↓"
            dgvb3.UseColumnTextForButtonValue = True
            dgvb3.Text = "↓"
            DataGridView1.Columns.Add(dgvb3)
            Dim dgvb4 As DataGridViewButtonColumn = New DataGridViewButtonColumn
            dgvb4.Name = "↓10"
            dgvb4.UseColumnTextForButtonValue = True
            dgvb4.Text = "↓10"
            DataGridView1.Columns.Add(dgvb4)
            ' Order matters here. loadData fills the controls that the later steps read,
            ' setButtonSize needs the buttons applyButton creates, and getHwnd reads the reference
            ' radio and offset boxes that loadData sets.
            loadData()
            applyButton()
            setButtonSize()
            getHwnd()
            first = False
        End If
    End Sub

    ''' <summary>
    ''' 保存されている情報をフォームに適用する
    ''' </summary>
    Private Sub loadData()
        ' The stored size is used only when both values exceed the minimums. For example, 150 x
        ' 300 is ignored and the designer size stays.
        If Form1.initial.strPanelWidth > 200 And Form1.initial.strPanelHeight > 100 Then
            Me.Width = Form1.initial.strPanelWidth
            Me.Height = Form1.initial.strPanelHeight
        End If
        ' Nothing compared with an Integer is 0, so filling is skipped when the saved list is
        ' empty. Rows.Add fills the first two columns with name and string, and the button columns
        ' added in Load follow them.
        If Not Form1.initial.e_strPanelName.Length = Nothing Then
            For i As Integer = 0 To Form1.initial.e_strPanelName.Length - 1
                DataGridView1.Rows.Add(Form1.initial.e_strPanelName(i), Form1.initial.e_strPanelStr(i))

            Next
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        End If
        CheckDirection.Checked = Form1.initial.strPanelDirection
        CheckAddEnter.Checked = Form1.initial.strPanelAddEnter
        CheckTopmost.Checked = Form1.initial.strPanelTopmost

        ' Set directly as well as in the check box handler, because CheckedChanged does not fire
        ' when the stored value equals the current Checked state.
        TopMost = Form1.initial.strPanelTopmost

        CheckButtonsize.Checked = Form1.initial.strPanelButtonsize
        TextButtonsizeW.Text = Form1.initial.strPanelButtonsizeW.ToString
        ' integerVal parses the text. Widths under 10, including a stored 0, fall back to 70, and
        ' heights under 10 fall back to 20.
        If Form1.integerVal(TextButtonsizeW.Text) < 10 Then
            TextButtonsizeW.Text = "70"
        End If
        TextButtonsizeH.Text = Form1.initial.strPanelButtonsizeH.ToString
        If Form1.integerVal(TextButtonsizeH.Text) < 10 Then
            TextButtonsizeH.Text = "20"
        End If
        ' The reference code is column*3 + row, with columns left/middle/right and rows
        ' top/middle/bottom, so MR is 2*3+1 = 7. Any other value leaves the designer's radio
        ' choice.
        Select Case Form1.initial.strPanelReference
            Case 0
                RadioTL.Checked = True
            Case 1
                RadioML.Checked = True
            Case 2
                RadioBL.Checked = True
            Case 3
                RadioTM.Checked = True
            Case 4
                RadioMM.Checked = True
            Case 5
                RadioBM.Checked = True
            Case 6
                RadioTR.Checked = True
            Case 7
                RadioMR.Checked = True
            Case 8
                RadioBR.Checked = True
        End Select
        TextOffsetX.Text = Form1.initial.strPanelOffsetX.ToString
        TextOffsetY.Text = Form1.initial.strPanelOffsetY.ToString
        ' Seeds the tab tracker so the first tab change compares against the tab shown at load.
        lastSelectedIndex = TabControl1.SelectedIndex
    End Sub

    ''' <summary>
    ''' フォームの状態を現在のイニシャライザに保存する
    ''' </summary>
    Private Sub saveData()
        ' The grid's last row is treated as the empty new-entry row, so RowCount - 2 is the last
        ' data row. With only that row, ReDim to -1 gives empty arrays and the loop does not run.
        If DataGridView1.RowCount <= 0 Then Exit Sub
        ReDim Form1.initial.e_strPanelName(DataGridView1.RowCount - 2)
        ReDim Form1.initial.e_strPanelStr(DataGridView1.RowCount - 2)
        For i As Integer = 0 To DataGridView1.RowCount - 2
            ' A missing name takes the string, and a missing string takes the name. So a row with
            ' only "abc" in the string column becomes a button labeled "abc", and when both are
            ' empty both become empty strings. Writing back into the grid also keeps ToString
            ' below from hitting Nothing.
            If DataGridView1.Item(0, i).Value Is Nothing Then
                If DataGridView1.Item(1, i).Value Is Nothing Then
                    DataGridView1.Item(0, i).Value = ""
                Else
                    DataGridView1.Item(0, i).Value = DataGridView1.Item(1, i).Value
                End If
            End If
            If DataGridView1.Item(1, i).Value Is Nothing Then
                If DataGridView1.Item(0, i).Value Is Nothing Then
                    DataGridView1.Item(1, i).Value = ""
                Else
                    DataGridView1.Item(1, i).Value = DataGridView1.Item(0, i).Value
                End If
            End If
            Form1.initial.e_strPanelName(i) = DataGridView1.Item(0, i).Value.ToString
            Form1.initial.e_strPanelStr(i) = DataGridView1.Item(1, i).Value.ToString
        Next
    End Sub

    ''' <summary>
    ''' フォームを閉じる時
    ''' </summary>
    Private Sub FormStrPanel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The grid, size, reference and offsets are saved here. The check boxes have already
        ' written through in their own handlers.
        saveData()
        Form1.initial.strPanelWidth = Me.Width
        Form1.initial.strPanelHeight = Me.Height
        If RadioTL.Checked Then
            Form1.initial.strPanelReference = 0
        ElseIf RadioML.Checked Then
            Form1.initial.strPanelReference = 1
        ElseIf RadioBL.Checked Then
            Form1.initial.strPanelReference = 2
        ElseIf RadioTM.Checked Then
            Form1.initial.strPanelReference = 3
        ElseIf RadioMM.Checked Then
            Form1.initial.strPanelReference = 4
        ElseIf RadioBM.Checked Then
            Form1.initial.strPanelReference = 5
        ElseIf RadioTR.Checked Then
            Form1.initial.strPanelReference = 6
        ElseIf RadioMR.Checked Then
            Form1.initial.strPanelReference = 7
        ElseIf RadioBR.Checked Then
            Form1.initial.strPanelReference = 8
        End If
        Form1.initial.strPanelOffsetX = Form1.integerVal(TextOffsetX.Text)
        Form1.initial.strPanelOffsetY = Form1.integerVal(TextOffsetY.Text)
    End Sub

    ''' <summary>
    ''' タブが変更された時
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Leaving the edit tab commits grid edits before rebuilding, because applyButton builds
        ' from the saved name list rather than from the grid.
        If lastSelectedIndex = 1 Then '第二タブから移動した時
            saveData()
            applyButton()
            setButtonSize()
        ElseIf lastSelectedIndex = 2 Then '第三タブから
            ' Leaving the settings tab reapplies layout and recomputes the target, since
            ' direction, size, reference and offsets may have changed there.
            setButtonDirection()
            setButtonSize()
            getHwnd()
        End If
        ' Updated after the rebuild, so the next change sees this tab as the one being left.
        lastSelectedIndex = TabControl1.SelectedIndex
    End Sub

    ''' <summary>
    ''' 方向が変わった時
    ''' </summary>
    Private Sub CheckDirection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDirection.CheckedChanged
        ' Written straight to the settings. The flow direction itself only changes when
        ' setButtonDirection runs, on leaving the settings tab or in applyButton.
        Form1.initial.strPanelDirection = CheckDirection.Checked
    End Sub

    ''' <summary>
    ''' エンター付加が変わった時
    ''' </summary>
    Private Sub CheckAddEnter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAddEnter.CheckedChanged
        Form1.initial.strPanelAddEnter = CheckAddEnter.Checked
    End Sub

    ''' <summary>
    ''' 常に前面表示が変わった時
    ''' </summary>
    Private Sub CheckTopmost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTopmost.CheckedChanged
        Form1.initial.strPanelTopmost = CheckTopmost.Checked
        TopMost = Form1.initial.strPanelTopmost
    End Sub

    ''' <summary>
    ''' ボタンサイズ変更
    ''' </summary>
    Private Sub CheckButtonsize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckButtonsize.CheckedChanged
        Form1.initial.strPanelButtonsize = CheckButtonsize.Checked
        ' setButtonSize reads the size boxes only when auto-size is off, so they are disabled
        ' while it is on.
        TextButtonsizeW.Enabled = Not CheckButtonsize.Checked
        TextButtonsizeH.Enabled = Not CheckButtonsize.Checked
    End Sub

    ''' <summary>
    ''' ソート用ボタンに行番号を表示する
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        Me.SuspendLayout()
        ' Only row-header cells of data rows are drawn here. The default paint runs first, then
        ' the 1-based row number is drawn right-aligned inside the cell shrunk by 2 pixels per
        ' side, so row index 0 shows 1. Handled stops the grid from painting over it.
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim bounds As Rectangle = e.CellBounds
            bounds.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, _
            (e.RowIndex + 1).ToString(), _
            e.CellStyle.Font, _
            bounds, _
            e.CellStyle.ForeColor, _
            TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)

            e.Handled = True
        End If
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' ソート用ボタンがクリックされた時
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        'ヘッダーが押された場合は無視
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' Dispatch is by column name, so clicks in the name and string columns fall through every
        ' branch and do nothing.
        Dim dgv As DataGridView = CType(sender, DataGridView)

        If dgv.Columns(e.ColumnIndex).Name = "↑10" Then

            sortUp10(e.RowIndex)

        ElseIf dgv.Columns(e.ColumnIndex).Name = "↑" Then

            sortUp(e.RowIndex)


        ElseIf dgv.Columns(e.ColumnIndex).Name = "↓" Then

            sortDown(e.RowIndex)

        ElseIf dgv.Columns(e.ColumnIndex).Name = "↓10" Then
            sortDown10(e.RowIndex)

        End If

    End Sub

    ''' <summary>
    ''' 入力ボタンを作成する
    ''' </summary>
    Private Sub applyButton()
        Me.SuspendLayout()
        ' Old buttons are disposed before ReDim drops the references. The loop stops at the first
        ' empty slot.
        If Not strButton Is Nothing Then
            For Each b In strButton
                If b Is Nothing Then Exit For
                b.Dispose()
                b = Nothing
            Next
        End If
        setButtonDirection()
        ' One slot more than the name count. With 3 names, slots 0-2 hold entry buttons and slot 3
        ' holds the reload button.
        ReDim strButton(Form1.initial.e_strPanelName.Length)
            For i As Integer = 0 To Form1.initial.e_strPanelName.Length - 1
                strButton(i) = New Button
                strButton(i).Name = "strButton" & i.ToString
                ' strButton_Click uses the index in Tag to find the matching string in
                ' e_strPanelStr.
                strButton(i).Tag = i
                strButton(i).Text = Form1.initial.e_strPanelName(i)
                strButton(i).Location = New Point(0, 0)
                strButton(i).FlatStyle = FlatStyle.Flat
                strButton(i).Margin = New Padding(0)
                strButton(i).TextAlign = ContentAlignment.MiddleCenter
                strButton(i).UseVisualStyleBackColor = True
                FlowLayoutPanel1.Controls.Add(strButton(i))
                AddHandler strButton(i).Click, AddressOf strButton_Click

            Next
        strButton(Form1.initial.e_strPanelName.Length) = New Button
        strButton(Form1.initial.e_strPanelName.Length).Name = "strButtonHwd"
        strButton(Form1.initial.e_strPanelName.Length).Tag = "strButtonHwd"
        ' Loads reload.gif as a resource embedded under this form's type.
        strButton(Form1.initial.e_strPanelName.Length).Image = New System.Drawing.Bitmap(Me.GetType, "reload.gif")
        strButton(Form1.initial.e_strPanelName.Length).Location = New Point(0, 0)
        strButton(Form1.initial.e_strPanelName.Length).Size = New Size(23, 23)
        strButton(Form1.initial.e_strPanelName.Length).Margin = New Padding(0)
        strButton(Form1.initial.e_strPanelName.Length).TextAlign = ContentAlignment.MiddleCenter
        strButton(Form1.initial.e_strPanelName.Length).UseVisualStyleBackColor = True
        FlowLayoutPanel1.Controls.Add(strButton(Form1.initial.e_strPanelName.Length))
        ' getHwnd takes no parameters, and Visual Basic's relaxed delegate conversion lets it
        ' handle Click.
        AddHandler strButton(Form1.initial.e_strPanelName.Length).Click, AddressOf getHwnd
        ToolTip1.SetToolTip(strButton(Form1.initial.e_strPanelName.Length), "ウインドウハンドル再取得")
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' ボタン配置方向を設定する
    ''' </summary>
    Private Sub setButtonDirection()
        If Form1.initial.strPanelDirection Then
            FlowLayoutPanel1.FlowDirection = FlowDirection.LeftToRight
        Else
            FlowLayoutPanel1.FlowDirection = FlowDirection.TopDown
        End If
    End Sub

    ''' <summary>
    ''' ボタンサイズを設定する
    ''' </summary>
    Private Sub setButtonSize()
        Me.SuspendLayout()
        ' Only entry buttons are sized, so the reload button keeps its fixed 23x23. This must run
        ' after applyButton so that strButton matches the current name count.
        For i As Integer = 0 To Form1.initial.e_strPanelName.Length - 1
            If CheckButtonsize.Checked Then
                strButton(i).AutoSize = True
            Else
                strButton(i).AutoSize = False
                strButton(i).Width = Form1.integerVal(TextButtonsizeW.Text)
                strButton(i).Height = Form1.integerVal(TextButtonsizeH.Text)
            End If
        Next
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' 文字列の入力
    ''' </summary>
    Private Sub strButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Buttons are disabled while posting, and DoEvents processes queued messages meanwhile. A
        ' second click arriving during the post therefore lands on a disabled button.
        strButtonEnable(False)
        Dim now As Integer
        Dim pushedbutton As Button = DirectCast(sender, Button)
        ' Tag holds the index set in applyButton, and assigning it to an Integer converts it
        ' implicitly.
        now = pushedbutton.Tag
        chw.PostText(Form1.initial.e_strPanelStr(now))
        ' Enter is sent only when "Enter付加" is on.
        If Form1.initial.strPanelAddEnter Then chw.PostKey(Keys.Enter)
        Application.DoEvents()
        strButtonEnable(True)
    End Sub

    ''' <summary>
    ''' ボタンの押下中使用不能を指定する
    ''' </summary>
    Private Sub strButtonEnable(ByVal bool As Boolean)
        If Not strButton Is Nothing Then
            For Each b In strButton
                ' Stops at the first empty slot, matching the disposal loop in applyButton.
                If b Is Nothing Then Exit For
                b.Enabled = bool

            Next
        End If
        Application.DoEvents()
    End Sub

    Private Sub sortUp10(ByVal rowIndex As Integer)
        ' Moves the row up one step at a time. For example, from index 3 it swaps 3-2, 2-1 and
        ' 1-0, then stops once the index reaches 0, so it can take fewer than ten steps.
        For i As Integer = 0 To 9
            sortUp(rowIndex)
            rowIndex -= 1
            If rowIndex <= 0 Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' ソートボタンがクリックされた時、上へ移動する
    ''' </summary>
    Private Sub sortUp(ByVal rowIndex As Integer)
        ' The trailing new row at RowCount - 1 holds no entry to move.
        If rowIndex = 0 OrElse rowIndex >= DataGridView1.RowCount - 1 Then Exit Sub
        ' Only the name and string columns are swapped. The button columns show the same fixed
        ' text on every row.
        Dim v1 As Object = DataGridView1(0, rowIndex - 1).Value
        Dim v2 As Object = DataGridView1(1, rowIndex - 1).Value
        DataGridView1(0, rowIndex - 1).Value = DataGridView1(0, rowIndex).Value
        DataGridView1(1, rowIndex - 1).Value = DataGridView1(1, rowIndex).Value
        DataGridView1(0, rowIndex).Value = v1
        DataGridView1(1, rowIndex).Value = v2

    End Sub

    ''' <summary>
    ''' ソートボタンがクリックされた時、下へ移動する
    ''' </summary>
    Private Sub sortDown(ByVal rowIndex As Integer)
        ' RowCount - 2 is the last data row, so a row cannot move down into the new-entry row.
        If rowIndex >= DataGridView1.RowCount - 2 Then Exit Sub
        Dim v1 As Object = DataGridView1(0, rowIndex + 1).Value
        Dim v2 As Object = DataGridView1(1, rowIndex + 1).Value
        DataGridView1(0, rowIndex + 1).Value = DataGridView1(0, rowIndex).Value
        DataGridView1(1, rowIndex + 1).Value = DataGridView1(1, rowIndex).Value
        DataGridView1(0, rowIndex).Value = v1
        DataGridView1(1, rowIndex).Value = v2

    End Sub

    Private Sub sortDown10(ByVal rowIndex As Integer)
        ' There is no early exit. Once the row reaches the last data row, the remaining calls
        ' return at sortDown's guard. With 5 entries, index 2 reaches index 4 after two swaps.
        For i As Integer = 0 To 9
            sortDown(rowIndex)
            rowIndex += 1
        Next
    End Sub

    ''' <summary>
    ''' オフセットを計算して、ウインドウハンドル再取得
    ''' </summary>
    Private Sub getHwnd()
        Dim cPoint As Point
        Dim sPoint As Point
        Dim scHwnd As ScreenHwnd
        Dim x As Integer
        Dim y As Integer

        Dim WB As WebBrowser = Nothing
        ' Takes the first created browser in Form1.webTab. WB stays Nothing if none is created.
        For i As Integer = 0 To Form1.webTab.Length
            If Form1.webTab.WebBrowser(i).Created Then
                WB = Form1.webTab.WebBrowser(i)
                Exit For
            End If
        Next

        ' sPoint is the screen position of the browser's client origin, and the chosen radio adds
        ' 0, half or all of WB.Right and WB.Bottom. For example, sPoint (100, 200) with Right 800,
        ' Bottom 600 and MM gives (500, 500). If no radio is checked, x and y stay 0.
        cPoint = WB.ClientRectangle.Location
        sPoint = WB.PointToScreen(cPoint)
        If RadioTL.Checked Then
            x = sPoint.X
            y = sPoint.Y
        ElseIf RadioML.Checked Then
            x = sPoint.X
            ' The halves are computed as Double and rounded when stored in the Integer.
            y = sPoint.Y + (WB.Bottom / 2)
        ElseIf RadioBL.Checked Then
            x = sPoint.X
            y = sPoint.Y + WB.Bottom
        ElseIf RadioTM.Checked Then
            x = sPoint.X + (WB.Right / 2)
            y = sPoint.Y
        ElseIf RadioMM.Checked Then
            x = sPoint.X + (WB.Right / 2)
            y = sPoint.Y + (WB.Bottom / 2)
        ElseIf RadioBM.Checked Then
            x = sPoint.X + (WB.Right / 2)
            y = sPoint.Y + WB.Bottom
        ElseIf RadioTR.Checked Then
            x = sPoint.X + WB.Right
            y = sPoint.Y
        ElseIf RadioMR.Checked Then
            x = sPoint.X + WB.Right
            y = sPoint.Y + (WB.Bottom / 2)
        ElseIf RadioBR.Checked Then
            x = sPoint.X + WB.Right
            y = sPoint.Y + WB.Bottom
        End If

        ' Order matters here. mStore runs before mPosition receives the point, and ClientHwnd is
        ' created after mPosition and before mRestore, so keep it between them.
        scHwnd = New ScreenHwnd
        scHwnd.mStore()
        ' The offsets are added last. For example, (500, 500) with offsets 10 and -5 gives (510,
        ' 495).
        scHwnd.mPosition(x + Form1.integerVal(TextOffsetX.Text), y + Form1.integerVal(TextOffsetY.Text))
        chw = New ClientHwnd
        scHwnd.mRestore()
    End Sub

End Class
