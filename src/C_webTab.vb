''' <summary>
''' Keeps the per-tab state of a tabbed web browser in parallel arrays indexed by slot, and builds,
''' numbers, removes and looks up those tabs on Form1.TabControl1. A slot is free while its e_tabUse
''' entry is -1. Otherwise that entry is the page's current index in the TabControl: tabPageAdd sets
''' it, and Minus keeps it in step as pages close. The *Equals functions turn an event sender back
''' into its slot, so one handler can serve every tab. Each tab's browser sends popup requests to
''' externalNewWindow2, which, depending on a setting, leaves them alone, hands the link to an
''' external browser, or opens it in a new tab.
''' </summary>
Friend Class C_webTab
    'タブの構成要素を配列として宣言
    Const TABMAX As Integer = 20
    ''' <summary>
    ''' Upper bound of the second index of the per-slot storage grids, so each slot has 21 cells, 0
    ''' through 20.
    ''' </summary>
    Const STRAGEMAX As Integer = 20
    ''' <summary>
    ''' Number shown on the next page created. It starts at 1 and only grows, so numbers are never
    ''' reused after a page closes.
    ''' </summary>
    Private e_tabIncrement As Integer = 1
    ''' <summary>
    ''' The "+" page. It is kept after every real page, and Minus relies on it being last.
    ''' </summary>
    Private e_tabPlus As New TabPage
    ''' <summary>
    ''' Twenty-one entries, matching the TABMAX + 1 elements of the control arrays, since VB array
    ''' bounds are inclusive. Length() returns this count, so every slot loop covers 0 through 20.
    ''' </summary>
    Private e_tabUse() As Integer = {-1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1}
    ''' <summary>
    ''' Each slot's page and its parts share one index across these arrays. Entries stay Nothing
    ''' until tabPageAdd first uses the slot.
    ''' </summary>
    Private e_tabPage(TABMAX) As TabPage
    Private e_buttonBack(TABMAX) As PictureBox
    Private e_buttonForward(TABMAX) As PictureBox
    Private e_buttonReload(TABMAX) As PictureBox
    Private e_buttonDL(TABMAX) As PictureBox

    Private e_buttonExit(TABMAX) As PictureBox
    Private e_buttonSearch(TABMAX) As PictureBox
    Private e_textUrl(TABMAX) As TextBox
    Private e_textSearch(TABMAX) As TextBox
    Private e_webBrowser(TABMAX) As ExWebBrowser
    ''' <summary>
    ''' Free per-slot storage. Entries survive a slot being freed, because Minus does not clear
    ''' them.
    ''' </summary>
    Private e_strageInteger(0 To TABMAX, 0 To STRAGEMAX) As Integer
    Private e_strageString(0 To TABMAX, 0 To STRAGEMAX) As String


    Private Property TabPlus() As TabPage
        Get
            Return e_tabPlus
        End Get
        Set(ByVal value As TabPage)
            e_tabPlus = value
        End Set
    End Property

    ''' <summary>
    ''' Default property, so webTab(i) reads or writes slot i's TabControl index, where -1 means
    ''' free.
    ''' </summary>
    Default Friend Property TabUse(ByVal num As Integer) As Integer
        Get
            Return e_tabUse(num)
        End Get
        Set(ByVal value As Integer)
            e_tabUse(num) = value
        End Set
    End Property

    Friend Property TabPage(ByVal num As Integer) As TabPage
        Get
            Return e_tabPage(num)
        End Get
        Set(ByVal value As TabPage)
            e_tabPage(num) = value
        End Set
    End Property

    Friend Property ButtonBack(ByVal num As Integer) As PictureBox
        Get
            Return e_buttonBack(num)
        End Get
        Set(ByVal value As PictureBox)
            e_buttonBack(num) = value
        End Set
    End Property

    Friend Property ButtonForward(ByVal num As Integer) As PictureBox
        Get
            Return e_buttonForward(num)
        End Get
        Set(ByVal value As PictureBox)
            e_buttonForward(num) = value
        End Set
    End Property

    Friend Property ButtonReload(ByVal num As Integer) As PictureBox
        Get
            Return e_buttonReload(num)
        End Get
        Set(ByVal value As PictureBox)
            e_buttonReload(num) = value
        End Set
    End Property

    Friend Property ButtonDL(ByVal num As Integer) As PictureBox
        Get
            Return e_buttonDL(num)
        End Get
        Set(ByVal value As PictureBox)
            e_buttonDL(num) = value
        End Set
    End Property

    Friend Property ButtonExit(ByVal num As Integer) As PictureBox
        Get
            Return e_buttonExit(num)
        End Get
        Set(ByVal value As PictureBox)
            e_buttonExit(num) = value
        End Set
    End Property

    Friend Property ButtonSearch(ByVal num As Integer) As PictureBox
        Get
            Return e_buttonSearch(num)
        End Get
        Set(ByVal value As PictureBox)
            e_buttonSearch(num) = value
        End Set
    End Property

    Friend Property TextUrl(ByVal num As Integer) As TextBox
        Get
            Return e_textUrl(num)
        End Get
        Set(ByVal value As TextBox)
            e_textUrl(num) = value
        End Set
    End Property

    Friend Property TextSearch(ByVal num As Integer) As TextBox
        Get
            Return e_textSearch(num)
        End Get
        Set(ByVal value As TextBox)
            e_textSearch(num) = value
        End Set
    End Property

    Friend Property WebBrowser(ByVal num As Integer) As ExWebBrowser
        Get
            Return e_webBrowser(num)
        End Get
        Set(ByVal value As ExWebBrowser)
            e_webBrowser(num) = value
        End Set
    End Property

    ''' <summary>
    ''' Counts used slots, so the "+" page is never included, unlike TabControl.TabCount.
    ''' </summary>
    Friend ReadOnly Property TabCount() As Integer
        Get
            Dim ic As Integer = 0
            For i As Integer = 0 To Length() - 1
                If Me.TabUse(i) <> -1 Then
                    ic += 1
                End If
            Next
            Return ic
        End Get
    End Property

    Friend Property strageInteger(ByVal num As Integer, ByVal num2 As Integer) As Integer
        Get
            ' Only num2 is range-checked. An out-of-range second index reads as 0, while num goes
            ' straight to the array.
            If num2 < 0 OrElse num2 > STRAGEMAX Then
                Return 0
            Else

                Return e_strageInteger(num, num2)
            End If
        End Get
        Set(ByVal value As Integer)
            ' Writes with an out-of-range second index are dropped silently.
            If num2 < 0 OrElse num2 > STRAGEMAX Then
            Else

                e_strageInteger(num, num2) = value
            End If
        End Set
    End Property

    Friend Property strageString(ByVal num As Integer, ByVal num2 As Integer) As String
        Get
            ' The same check as strageInteger, returning Nothing instead of 0.
            If num2 < 0 OrElse num2 > STRAGEMAX Then
                Return Nothing
            Else

                Return e_strageString(num, num2)
            End If
        End Get
        Set(ByVal value As String)
            If num2 < 0 OrElse num2 > STRAGEMAX Then
            Else

                e_strageString(num, num2) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Caption source for TabPageInit. TabIncrement advances it right after each use.
    ''' </summary>
    Private ReadOnly Property TabIncrementValue() As Integer
        Get
            Return Me.e_tabIncrement
        End Get
    End Property

    Private Sub TabIncrement()
        Me.e_tabIncrement += 1
    End Sub

    ''' <summary>
    ''' Always 21, the slot count. It is not the number of open tabs; TabCount gives that.
    ''' </summary>
    Friend Function Length() As Integer
        Return Me.e_tabUse.Length
    End Function

    ''' <summary>
    ''' Captions come from the running counter. For example, opening two pages gives "1" and "2".
    ''' Closing "1" and opening again gives "3", even though slot 0 is reused.
    ''' </summary>
    Private Sub TabPageInit(ByVal num As Integer)
        Me.TabPage(num) = New TabPage
        Me.TabPage(num).BackColor = Color.Gainsboro
        Me.TabPage(num).Text = Me.TabIncrementValue.ToString
        Me.TabIncrement()
    End Sub

    ''' <summary>
    ''' Lays out one toolbar row at y = 3 above the browser. Sizes are taken from the TabControl's
    ''' size at this moment, and anchors then let them follow later resizes.
    ''' </summary>
    Private Sub TabPartsInit(ByVal num As Integer)
        'ボタンは、あらかじめクラスで宣言した画像(1,2)を引き当てる


        Me.ButtonExit(num) = New PictureBox
        ' Bitmap(Type, String) loads an embedded resource in this type's namespace, so each image
        ' must be compiled into the assembly.
        Me.ButtonExit(num).Image = New Bitmap(Me.GetType, "exit.gif")
        Me.ButtonExit(num).Size = New Size(19, 19)
        Me.ButtonExit(num).Location = New Point(4, 3)
        Me.ButtonExit(num).TabStop = False
        Me.TabPage(num).Controls.Add(Me.ButtonExit(num))

        Me.ButtonBack(num) = New PictureBox
        Me.ButtonBack(num).Image = New Bitmap(Me.GetType, "back3.gif")
        Me.ButtonBack(num).Size = New Size(19, 19)
        Me.ButtonBack(num).Location = New Point(31, 3)
        Me.ButtonBack(num).BackColor = Color.Transparent
        Me.ButtonBack(num).TabStop = False
        Me.TabPage(num).Controls.Add(Me.ButtonBack(num))
        ' Back and forward start disabled. Nothing in this class enables them again.
        Me.ButtonBack(num).Enabled = False
        Me.ButtonForward(num) = New PictureBox
        Me.ButtonForward(num).Image = New Bitmap(Me.GetType, "forward3.gif")
        Me.ButtonForward(num).Size = New Size(19, 19)
        Me.ButtonForward(num).Location = New Point(51, 3)
        Me.ButtonForward(num).BackColor = Color.Transparent
        Me.ButtonForward(num).TabStop = False
        Me.TabPage(num).Controls.Add(Me.ButtonForward(num))
        Me.ButtonForward(num).Enabled = False
        Me.ButtonReload(num) = New PictureBox
        Me.ButtonReload(num).Image = New Bitmap(Me.GetType, "reload.gif")
        Me.ButtonReload(num).Size = New Size(19, 19)
        Me.ButtonReload(num).Location = New Point(71, 3)
        Me.ButtonReload(num).BackColor = Color.Transparent
        Me.ButtonReload(num).TabStop = False
        Me.TabPage(num).Controls.Add(Me.ButtonReload(num))
        Me.ButtonDL(num) = New PictureBox
        Me.ButtonDL(num).Image = New Bitmap(Me.GetType, "download.gif")
        Me.ButtonDL(num).Size = New Size(19, 19)
        Me.ButtonDL(num).Location = New Point(91, 3)
        Me.ButtonDL(num).BackColor = Color.Transparent
        Me.TabPage(num).Controls.Add(Me.ButtonDL(num))
        'textは左上から右に位置する
        Me.TextUrl(num) = New TextBox
        ' Width tracks the TabControl. At 800 wide, the box is 465 wide and spans x = 114 to 579,
        ' leaving room for the search box and button at the right.
        Me.TextUrl(num).Size = New Size(Form1.TabControl1.Size.Width - 335, 19)
        Me.TextUrl(num).Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        Me.TextUrl(num).Location = New Point(114, 3)
        Me.TextUrl(num).ImeMode = ImeMode.Off
        Me.TabPage(num).Controls.Add(Me.TextUrl(num))

        Me.TextSearch(num) = New TextBox
        Me.TextSearch(num).Size = New Size(180, 19)
        Me.TextSearch(num).Anchor = AnchorStyles.Right Or AnchorStyles.Top
        ' Right-anchored at width - 216. At 800 wide, the 180-pixel box spans 584 to 764, and the
        ' search button at width - 34 starts at 766.
        Me.TextSearch(num).Location = New Point(Form1.TabControl1.Size.Width - 216, 3)
        Me.TextSearch(num).ImeMode = ImeMode.NoControl
        Me.TabPage(num).Controls.Add(Me.TextSearch(num))

        Me.ButtonSearch(num) = New PictureBox
        Me.ButtonSearch(num).Image = New Bitmap(Me.GetType, "search.gif")
        Me.ButtonSearch(num).Size = New Size(19, 19)
        Me.ButtonSearch(num).Anchor = AnchorStyles.Right Or AnchorStyles.Top
        Me.ButtonSearch(num).Location = New Point(Form1.TabControl1.Size.Width - 34, 3)
        Me.ButtonSearch(num).TabStop = False
        Me.TabPage(num).Controls.Add(Me.ButtonSearch(num))
        'コントロールは左上から右に位置する
        Me.WebBrowser(num) = New ExWebBrowser

        ' The browser fills the page below the toolbar row, which starts at y = 25. The 9 and 51
        ' subtracted allow for the TabControl's borders and tab strip.
        Me.WebBrowser(num).Size = New Size(Form1.TabControl1.Size.Width - 9, Form1.TabControl1.Size.Height - 51)
        Me.WebBrowser(num).Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        Me.WebBrowser(num).Location = New Point(0, 25)
        ' Keeps script error dialogs from the loaded pages from showing.
        Me.WebBrowser(num).ScriptErrorsSuppressed = True
        Me.TabPage(num).Controls.Add(Me.WebBrowser(num))
        ' Every tab's browser shares the one popup handler below. The sender tells which browser
        ' asked.
        AddHandler WebBrowser(num).NewWindow2, AddressOf externalNewWindow2
    End Sub


    Private Sub tabPlusAdd()
        TabPlus.Text = "+"
        ' Appended, so it lands after whatever pages already exist.
        Form1.TabControl1.TabPages.Add(Me.TabPlus)
    End Sub

    ''' <summary>
    ''' Takes the first free slot, builds its page before the "+" page and selects it. Returns the
    ''' slot, or -1 when every slot is in use.
    ''' </summary>
    Friend Function tabPageAdd() As Integer
        For i As Integer = 0 To Length() - 1
            If Me.TabUse(i) = -1 Then
                TabPageInit(i)
                ' On the first call, "+" is not yet in the TabControl. The page is added, then "+"
                ' after it, so "+" ends up last either way.
                If Form1.TabControl1.TabPages.Contains(Me.TabPlus) Then
                    Form1.TabControl1.TabPages.Insert(Form1.TabControl1.TabPages.IndexOf(Me.TabPlus), Me.TabPage(i))
                Else
                    Form1.TabControl1.TabPages.Add(Me.TabPage(i))
                    tabPlusAdd()
                End If
                ' The parts are sized from the TabControl and anchored, so the page is in it first.
                TabPartsInit(i)
                ' Read after insertion, so it is the page's real position. Slots are not in page
                ' order, because a reused low slot can sit at a high index.
                Me.TabUse(i) = Form1.TabControl1.TabPages.IndexOf(Me.TabPage(i))
                Form1.TabControl1.SelectedTab = Me.TabPage(i)
                ' When "+" was chosen, cancelling that choice can put the earlier page back after this
                ' returns, so the new page is selected once more when the event is over.
                Dim page As TabPage = Me.TabPage(i)
                If Form1.IsHandleCreated Then Form1.BeginInvoke(New MethodInvoker(Sub() If Not page.IsDisposed Then Form1.TabControl1.SelectedTab = page))
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Frees the slot and disposes its page. The pages after it move down one index, and a real
    ''' page stays selected: the one that was, or the page next to the closed one.
    ''' </summary>
    Friend Sub Minus(ByVal current As Integer, ByVal currentIndex As Integer)
        ' For example, with pages A=0, B=1, C=2 and "+"=3, closing B while B is selected picks
        ' index 2 (C). After removal, C shifts to 1, and so does the selection. Closing C while it
        ' is selected picks 1 (B), because index 3 is "+".
        Dim index As Integer = Me.TabUse(current)
        If currentIndex = index Then
            ' TabCount - 1 is the "+" page's index, so the page to the right is used only if it is
            ' a real page. Closing the only page gives -1.
            If index + 1 < Form1.TabControl1.TabCount - 1 Then currentIndex = index + 1 Else currentIndex = index - 1
        End If
        ' Moving the selection off the page first means the removal never takes away the selected
        ' page.
        Form1.TabControl1.SelectedIndex = currentIndex
        Form1.TabControl1.TabPages.Remove(Me.TabPage(current))
        Me.TabPage(current).Dispose()
        Me.TabUse(current) = -1
        ' Every page after the removed one moves down one position, so the stored indices above it
        ' drop by one. Lower ones are unchanged.
        For i As Integer = 0 To Length() - 1
            If Me.TabUse(i) > index Then Me.TabUse(i) -= 1
        Next
        ' The chosen selection index gets the same shift as the stored indices, so it still points
        ' at the same page.
        If currentIndex > index Then currentIndex -= 1
        Form1.TabControl1.SelectedIndex = currentIndex
    End Sub

    ''' <summary>
    ''' Maps the TabControl's selected index to its slot, or -1 when no used slot holds that index.
    ''' </summary>
    Friend Function currentIndex() As Integer

        currentIndex = currentIndexEquals(Form1.TabControl1.SelectedIndex)

    End Function

    Friend Function currentIndexEquals(ByVal sIndex As Integer) As Integer
        ' Linear search over slots. Because free slots also hold -1, passing -1 matches the first
        ' free slot rather than returning -1.
        currentIndexEquals = -1
        For i As Integer = 0 To Length() - 1
            If sIndex = Me.TabUse(i) Then
                currentIndexEquals = i

                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Reference match of an event sender against each slot's browser. Slots never used hold
    ''' Nothing and cannot match.
    ''' </summary>
    Friend Function WebBrowserEquals(ByVal sender As Object) As Integer
        WebBrowserEquals = -1
        For i As Integer = 0 To Length() - 1
            If sender.Equals(Me.WebBrowser(i)) Then
                WebBrowserEquals = i

                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' The same sender-to-slot lookup, for the close button. The functions below repeat it for each
    ''' other part.
    ''' </summary>
    Friend Function ButtonExitEquals(ByVal sender As Object) As Integer
        ButtonExitEquals = -1
        For i As Integer = 0 To Length() - 1
            If sender.Equals(Me.ButtonExit(i)) Then
                ButtonExitEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function ButtonBackEquals(ByVal sender As Object) As Integer
        ButtonBackEquals = -1
        For i As Integer = 0 To Length() - 1
            If sender.Equals(Me.ButtonBack(i)) Then
                ButtonBackEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function ButtonForwardEquals(ByVal sender As Object) As Integer
        ButtonForwardEquals = -1
        For i As Integer = 0 To Length() - 1
            If sender.Equals(Me.ButtonForward(i)) Then
                ButtonForwardEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function ButtonReloadEquals(ByVal sender As Object) As Integer
        ButtonReloadEquals = -1
        For i As Integer = 0 To Length() - 1
            If sender.Equals(Me.ButtonReload(i)) Then
                ButtonReloadEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function ButtonDLEquals(ByVal sender As Object) As Integer
        ButtonDLEquals = -1
        For i As Integer = 0 To Length() - 1
            If sender.Equals(Me.ButtonDL(i)) Then
                ButtonDLEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function ButtonSearchEquals(ByVal sender As Object) As Integer
        ButtonSearchEquals = -1
        For i As Integer = 0 To Length() - 1

            If sender.Equals(Me.ButtonSearch(i)) Then
                ButtonSearchEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function TextUrlEquals(ByVal sender As Object) As Integer
        TextUrlEquals = -1
        For i As Integer = 0 To Length() - 1

            If sender.Equals(Me.TextUrl(i)) Then
                TextUrlEquals = i

                Exit For
            End If
        Next
    End Function

    Friend Function TextSearchEquals(ByVal sender As Object) As Integer
        TextSearchEquals = -1
        For i As Integer = 0 To Length() - 1

            If sender.Equals(Me.TextSearch(i)) Then
                TextSearchEquals = i
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' One shared hidden browser that receives popups whose link could not be read directly. It is
    ''' reused for every such popup.
    ''' </summary>
    Private tmpWebbrowser As New ExWebBrowser
    ''' <summary>
    ''' Chooses what happens to a popup that a tab's browser requests. Leaving the event untouched
    ''' lets the browser's default popup proceed. Setting e.Cancel stops it. Setting e.ppDisp
    ''' redirects it into another browser.
    ''' </summary>
    Private Sub externalNewWindow2(ByVal sender As Object, ByVal e As WebBrowserNewWindow2EventArgs)
        ' Setting 0 leaves the request alone. Setting 1 with only Ctrl held, or setting 3, goes to
        ' the external browser. Anything else, including Ctrl with other modifiers under setting
        ' 1, opens a new tab.
        If Form1.initial.settingExternalWebBrowserAction = 0 Then
            '動作設定が何もしないとき、目的へ飛ぶ
            Exit Sub
        ElseIf Form1.initial.settingExternalWebBrowserAction = 1 AndAlso Control.ModifierKeys = Keys.Control Then
            'ctrlのみ

        ElseIf Form1.initial.settingExternalWebBrowserAction = 3 Then
            'alwaysexternalは常に
        Else
            'ここにすれば標準動作＝新しいタブを作る
            GoTo addNewTab
        End If
        ' StatusText holds the link under the pointer when the popup is requested. Any value
        ' starting with "http" (https included) is used as is; otherwise the focused element's
        ' href in the browser that requested the popup is tried.
        Dim href As String = DirectCast(sender, System.Windows.Forms.WebBrowser).StatusText

        ' The first fallback is the href of the focused element in the requesting page, which
        ' usually is the link just clicked.
        If href.StartsWith("http") = False Then
            href = DirectCast(sender, System.Windows.Forms.WebBrowser).Document.ActiveElement.GetAttribute("href")
            If href.StartsWith("http") = False Then

                'GetAttribute(url)がうまくいかないときの対処コード移植

                Me.tmpWebbrowser.ScriptErrorsSuppressed = True

                ' 親ウィンドウのオブジェクトを一時ブラウザのプロパティに登録
                e.ppDisp = Me.tmpWebbrowser.Application

                ' この一時ウィンドウは、外部ブラウザへの遷移専用で、リンクの
                ' ナビゲートとは無関係である事を示すために
                ' Application プロパティを登録する
                tmpWebbrowser.RegisterAsBrowser = True

                ' ナビゲート完了イベントハンドラを追加
                RemoveHandler Me.tmpWebbrowser.DocumentCompleted, AddressOf tmpWebBrowser_DocumentComplete
                ' Removing before adding keeps the handler from being attached twice when several
                ' popups arrive before one finishes.
                AddHandler Me.tmpWebbrowser.DocumentCompleted, AddressOf tmpWebBrowser_DocumentComplete

                Exit Sub
            End If
        End If
        ' Quotes the whole URL as one argument. Embedded double quotes become %22, so they cannot
        ' end the quoted argument early.
        Try
            e.Cancel = True
            System.Diagnostics.Process.Start(Form1.initial.settingExternalWebBrowser, """" & href.Replace("""", "%22") & """")
        Catch ex As Exception
            If MessageBox.Show(Form1, "Ctrlキーを押しながらの外部リンククリックで、指定のブラウザが開けませんでした。IEで開きますか?", Form1.APPNAME, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then

                e.Cancel = True

            Else
                ' The user agreed, so the popup is allowed to open as the browser normally would.
                e.Cancel = False
            End If
        End Try

        Exit Sub
addNewTab:
        ' The new tab is selected when added, so currentIndex resolves to its slot. The popup is
        ' then loaded into that tab's browser through its Application object.
        Form1.tabPageAdd()
        e.ppDisp = Form1.webTab.WebBrowser(Form1.webTab.currentIndex).Application
        Form1.webTab.WebBrowser(Form1.webTab.currentIndex).RegisterAsBrowser = True
        'e.cancel = False なので新ウィンドウ（新タブ）生成


    End Sub

    '外部ブラウザへ飛ばすための URL を取得するためのイベントメソッド
    Private Sub tmpWebBrowser_DocumentComplete(ByVal sender As Object, ByVal e As System.EventArgs)
        ' タイミング待ちの為一時ブラウザの完了イベントハンドラをアンレジスト
        RemoveHandler tmpWebbrowser.DocumentCompleted, AddressOf tmpWebBrowser_DocumentComplete

        ' By now the hidden browser has navigated to the popup's target, so its Url holds the link
        ' that could not be read earlier.
        Dim href As String = tmpWebbrowser.Url.ToString()
        Try
            System.Diagnostics.Process.Start(Form1.initial.settingExternalWebBrowser, """" & href.Replace("""", "%22") & """")
        Catch ex As Exception
            MessageBox.Show(Form1, "Ctrlキーを押しながらの外部リンククリックで、指定のブラウザが開けませんでした。", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
