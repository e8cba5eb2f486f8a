''' <summary>
''' Builds a text-sending toolbar in the top panel of the given ToolStripContainer. Its drop-down
''' menu holds a reload button, an Enter checkbox and one button per caption, and a close button
''' sits beside the drop-down. getHwnd picks a screen point from the panel settings and creates the
''' ClientHwnd kept in chw; the constructor calls it once and the reload button repeats it. Clicking
''' a caption button posts its text through chw.
''' </summary>
Public Class C_strPanelTB
    Private ToolStripContainer1 As ToolStripContainer
    Private strButton() As ToolStripButton
    Private chw As cytology2.ClientHwnd
    Private ToolStripStrPanel As ToolStrip
    Private ddButton As ToolStripDropDownButton
    Private ddItemButtonHwnd As ToolStripButton
    Private ddItemCheckExec As CheckBox
    Private ddButtonExit As ToolStripButton
    ''' <summary>
    ''' The caption count is captured at construction, so closing unhooks exactly the buttons that
    ''' were built, even if the settings arrays change later.
    ''' </summary>
    Private strPanelNameLength As Integer

    Friend Sub New(ByVal ToolStripC As ToolStripContainer)
        ToolStripContainer1 = ToolStripC
        ToolStripStrPanel = New ToolStrip
        ddButton = New ToolStripDropDownButton("", New Bitmap(Me.GetType, "text.png"))
        Dim ddMenu As New ToolStripDropDownMenu
        ddButton.DropDown = ddMenu
        ddItemButtonHwnd = New ToolStripButton("", New Bitmap(Me.GetType, "reload.gif"))
        AddHandler ddItemButtonHwnd.Click, AddressOf getHwnd
        ddMenu.Items.Add(ddItemButtonHwnd)
        ddItemCheckExec = New CheckBox
        ddItemCheckExec.Text = "Enter付加"
        ddItemCheckExec.BackColor = Color.Transparent
        ' The checkbox starts from the saved strPanelAddEnter, but nothing here writes its later
        ' state back to that setting.
        ddItemCheckExec.Checked = Form1.initial.strPanelAddEnter
        ddMenu.Items.Add(New ToolStripControlHost(ddItemCheckExec))
        ReDim strButton(Form1.initial.e_strPanelName.Length)
        For i As Integer = 0 To Form1.initial.e_strPanelName.Length - 1
            strButton(i) = New ToolStripButton
            strButton(i).Name = "strButton" & i.ToString
            strButton(i).Tag = i
            strButton(i).Text = Form1.initial.e_strPanelName(i)
            AddHandler strButton(i).Click, AddressOf strButton_Click
            ddMenu.Items.Add(strButton(i))
        Next
        ddButtonExit = New ToolStripButton("×")
        AddHandler ddButtonExit.Click, AddressOf ddButtonExit_Click
        ToolStripStrPanel.Items.Add(ddButton)
        ToolStripStrPanel.Items.Add(ddButtonExit)
        ' getToolStripLocation supplies the x position, placing the new toolbar after the existing
        ' ones in the top row.
        ToolStripContainer1.TopToolStripPanel.Join(ToolStripStrPanel, getToolStripLocation, 0)
        getHwnd()
        strPanelNameLength = Form1.initial.e_strPanelName.Length
    End Sub 'New

    Private Sub ddButtonExit_Click()
        If MessageBox.Show(Form1, "文字送信メニューを閉じますか?", Form1.APPNAME, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) _
                <> Windows.Forms.DialogResult.Yes Then Exit Sub
        For i As Integer = 0 To strPanelNameLength - 1
            RemoveHandler strButton(i).Click, AddressOf strButton_Click
        Next
        RemoveHandler ddButtonExit.Click, AddressOf ddButtonExit_Click
        ToolStripContainer1.TopToolStripPanel.Controls.Remove(ToolStripStrPanel)
        ToolStripStrPanel.Dispose()
    End Sub 'ddButtonExit_Click

    Private Function getToolStripLocation() As Integer
        Dim tempWidth As Integer = Form1.ToolStrip1.Width
        If Form1.ToolStrip2 IsNot Nothing Then tempWidth += Form1.ToolStrip2.Width
        If Form1.ToolStrip3 IsNot Nothing Then tempWidth += Form1.ToolStrip3.Width
        ' Example: ToolStrip1 200 wide, ToolStrip2 150 wide and no ToolStrip3 gives 200 + 150 + 3
        ' = 353.
        Return tempWidth + 3
    End Function 'getToolStripLocation

    Private Sub getHwnd()
        Dim whs As WebBrowser = Nothing
        ' The first WebBrowser whose Created is True becomes the anchor for the screen point.
        For i As Integer = 0 To Form1.webTab.Length
            If Form1.webTab.WebBrowser(i).Created Then
                whs = Form1.webTab.WebBrowser(i)
                Exit For
            End If
        Next
        Dim clientLocation As Point = whs.ClientRectangle.Location
        Dim screenLocation As Point = whs.PointToScreen(clientLocation)
        Dim x As Integer, y As Integer
        ' Any value outside 0 to 8 leaves x and y at 0. Right and Bottom are edges in the parent's
        ' coordinates. Example: screen location (100, 200), Right 800, Bottom 600 and reference 4
        ' give (500, 500); offsets 10 and -5 then give (510, 495).
        Select Case Form1.initial.strPanelReference
            Case 0
                x = screenLocation.X
                y = screenLocation.Y
            Case 1
                x = screenLocation.X
                y = screenLocation.Y + whs.Bottom \ 2
            Case 2
                x = screenLocation.X
                y = screenLocation.Y + whs.Bottom
            Case 3
                x = screenLocation.X + whs.Right \ 2
                y = screenLocation.Y
            Case 4
                x = screenLocation.X + whs.Right \ 2
                y = screenLocation.Y + whs.Bottom \ 2
            Case 5
                x = screenLocation.X + whs.Right \ 2
                y = screenLocation.Y + whs.Bottom
            Case 6
                x = screenLocation.X + whs.Right
                y = screenLocation.Y
            Case 7
                x = screenLocation.X + whs.Right
                y = screenLocation.Y + whs.Bottom \ 2
            Case 8
                x = screenLocation.X + whs.Right
                y = screenLocation.Y + whs.Bottom
        End Select
        Dim swhw As New ScreenHwnd
        ' mStore runs before mPosition, and mRestore runs only after ClientHwnd is created, so the
        ' ClientHwnd is built while that position is in effect; keep this order.
        swhw.mStore()
        swhw.mPosition(x + Form1.initial.strPanelOffsetX, y + Form1.initial.strPanelOffsetY)
        chw = New ClientHwnd
        swhw.mRestore()
    End Sub 'getHwnd

    Private Sub strButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        ' Tag holds the index set in the constructor, and it selects the text at the same index in
        ' e_strPanelStr.
        Dim i As Integer = CInt(tsb.Tag)
        chw.PostText(Form1.initial.e_strPanelStr(i))
        ' Enter is posted after the text only while the checkbox is ticked.
        If ddItemCheckExec.Checked Then chw.PostKey(Keys.Enter)
        Application.DoEvents()
    End Sub 'strButton_Click

End Class
