' Runs the main browser window: tabbed WebBrowser pages with a "+" page for new tabs, menus built
' from a URL list file and from add-in text files, and the loop that loads, decodes, compiles and
' runs one add-in at a time. Form1_Load sets up folders, tabs and menus in a fixed order, then
' restores saved settings. Choosing an add-in reads its file into programCode, expands encoded
' blocks through decodeEach and angouDecode, and hands the text to Compile. Compile appends an
' embedded template and builds the code in memory. executeInitial fills the compiled Std type's
' static properties before AddIn is instantiated, and toolStripCompile redraws the run bar for
' each state.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.CodeDom.Compiler

''' <summary>
''' Shared helpers further down reach the running window through the VB default instance named
''' Form1, so they assume the main window is that default instance.
''' </summary>
Public Class Form1

    '定数宣言：システム名称
    Public Const APPNAME As String = "サイトロジー2"
    ''' <summary>
    ''' The three folder names are joined in this order under My Documents, giving
    ''' lorlatra\cytology2\addin.
    ''' </summary>
    Private Const DOCDIRECTORY1 As String = "lorlatra"
    Private Const DOCDIRECTORY2 As String = "cytology2"
    Private Const DOCDIRECTORY3 As String = "addin"
    ''' <summary>
    ''' Read from cytology2Directory, not from the add-in folder, as Shift_JIS text with one URL per
    ''' line.
    ''' </summary>
    Friend Const URLLISTFILE As String = "urllist.txt"
    Friend Const INITXMLFILE As String = "init.xml"
    ''' <summary>
    ''' Holds the full path of the add-in folder once makeaddInDirectory has run; menu texts and
    ''' file reads are relative to it.
    ''' </summary>
    Friend addInDirectory As String
    Friend cytology2Directory As String
    ''' <summary>
    ''' The whole URL list as one string, each line ending in CR LF; it stays empty when the file is
    ''' absent or unreadable.
    ''' </summary>
    Friend urllist As String = ""
    Private Const TMPDIRECTORY1 As String = "lorlatra"
    Private Const TMPDIRECTORY2 As String = "cytology2"
    Friend Const TMPFILELOG As String = "cytology2_tmpfilelog.txt"
    ''' <summary>
    ''' Set by makeTmpDirectory to the cytology2 folder under the user's temp path.
    ''' </summary>
    Friend tmpDirectory As String
    ''' <summary>
    ''' Cleared on closing so that a stopwatchDoevent wait loop stops pumping messages and returns.
    ''' </summary>
    Private stopwatchDoeventFlag As Boolean = True
    ''' <summary>
    ''' True when another process with the same name was already running at start-up; it stops
    ''' folder creation and the temp-file unlinking.
    ''' </summary>
    Private executedFlag As Boolean
    Private emergencyPressCount As Integer = 0
    ''' <summary>
    ''' Source text of the selected add-in after encoded blocks are expanded; Compile places it in
    ''' front of the embedded template.
    ''' </summary>
    Private programCode As String
    ''' <summary>
    ''' Path below addInDirectory with "&amp;" restored; toolStripCompile shows it without its
    ''' extension.
    ''' </summary>
    Private programFilename As String
    ''' <summary>
    ''' Owns the per-tab browser, address box, search box and buttons; handlers here map a sender
    ''' back to its tab index through the webTab ...Equals methods, which return -1 when nothing
    ''' matches.
    ''' </summary>
    Friend webTab As New C_webTab
    Friend initial As C_initial
    Friend vCheck As C_VersionCheck
    ''' <summary>
    ''' Set by Compile from the in-memory assembly; the run and stop handlers call AddIn_Start and
    ''' AddIn_Stop on it by name.
    ''' </summary>
    Private compileTypeAddin As Type
    ''' <summary>
    ''' Type of the compiled Std class, whose static properties are written by reflection in
    ''' executeInitial and for StopFlag.
    ''' </summary>
    Private compileTypeStandard As Type
    Private ToolStripMenuItemAddInMenu As New ToolStripMenuItem

    ''' <summary>
    ''' The single AddIn object created by addInNew; it is replaced on each successful compile.
    ''' </summary>
    Private AddInInstance As Object
    Private emergencyInstance As C_emergency
    ''' <summary>
    ''' Rebuilt by every toolStripCompile call; it carries the status, run and stop buttons.
    ''' </summary>
    Friend ToolStrip2 As ToolStrip
    ''' <summary>
    ''' Checked on ToolStrip2ButtonExec serves as the busy flag: COMPILE and EXECUTE set it, READY
    ''' clears it, and the run and stop handlers test it.
    ''' </summary>
    Private ToolStrip2ButtonExec, ToolStrip2ButtonStop As ToolStripButton
    ''' <summary>
    ''' Toolbar that add-ins fill through addInMenuAdd; it is created by READY and disposed by CLEAR
    ''' and ERROR.
    ''' </summary>
    Friend ToolStrip3 As ToolStrip

    '緊急停止用
    <DllImport("user32.dll", EntryPoint:="mouse_event")>
    Private Shared Sub mouse_event(ByVal dwFlags As Long, ByVal dx As Long, ByVal dy As Long, ByVal dwData As Long, ByVal dwExtraInfo As Long)
    End Sub

    ''' <summary>
    ''' GetPixel returns the colour at a point of a device context as a COLORREF integer.
    ''' </summary>
    <DllImport("gdi32.dll", EntryPoint:="GetPixel")>
    Private Shared Function GetPixel(ByVal hdc As IntPtr, ByVal nXPos As Integer, ByVal nYPos As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="GetDesktopWindow")>
    Private Shared Function GetDesktopWindow() As IntPtr
    End Function

    ''' <summary>
    ''' A device context obtained from GetWindowDC has to be handed back through ReleaseDC with the
    ''' same window handle.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetWindowDC")>
    Private Shared Function GetWindowDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="ReleaseDC")>
    Private Shared Function ReleaseDC(ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer
    End Function

    '起動時の処理
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Ends up holding the first command-line argument that does not start with "-", which is
        ' navigated to once the first tab exists.
        Dim str As String

        '**************
        'コマンドライン
        '**************
        Dim commandLineArgs As String()
        ' Sized to the number of arguments, index 0 being the executable path itself.
        ReDim commandLineArgs(System.Environment.GetCommandLineArgs.Length - 1)
        Dim i As Integer = 0
        Dim fileafterFlag As Boolean = False
        str = ""
        'コマンドライン読み込み
        For Each strP As String In System.Environment.GetCommandLineArgs
            commandLineArgs(i) = strP
            If (i >= 1) AndAlso Not fileafterFlag Then
                If Not strP.StartsWith("-") Then
                    fileafterFlag = True
                    str = strP
                End If
            End If
            i += 1
        Next
        '二重起動チェック()
        executedFlag = False
        ' Counts every process with this executable's process name, the current one included, so
        ' more than one means a second instance.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            executedFlag = True
        End If
        '**************
        'My.Settings
        '**************
        My.Settings.Reload()
        'addInディレクトリ作成
        makeaddInDirectory()
        'tmpディレクトリ作成
        makeTmpDirectory()
        '起動時一時ファイルリンク解除
        If executedFlag = False Then
            ' Only the first instance unlinks the logged temp files, so a second window does not
            ' touch files the first one may still use.
            FormConvert.unlinkTmpFilelog()
        End If
        'タブページの追加
        tabPageAdd()
        'URLリストの読み込み
        loadUrlList()
        'URLリストをToolbarMenuに反映
        urlToToolMenu()
        'addInmenuに記入
        addInToToolMenu()
        ' Set once for all tool strips in the application, so strips created later by
        ' toolStripCompile draw the same way.
        ToolStripManager.Renderer = New ToolStripProfessionalRenderer(New C_CustomProfessionalRenderer())
        TabBrowser.Store___UserAgent()
        '**************
        '初期化設定
        '**************
        '生成
        initial = New C_initial
        '読み込み
        initial.Load(initial)
        Dim dwm As C_dwm
        'メインフォームの位置の書き戻し
        If initial.Width > 200 And initial.Height > 200 Then
            ' Saved bounds are applied only when both sides exceed 200 pixels, so an unset or tiny
            ' saved size leaves the designer size in place.
            With Me
                .Left = initial.Left
                .Top = initial.Top
                .Width = initial.Width
                .Height = initial.Height
            End With
        End If
        ' initial must already exist here, because setting SelectedIndex raises
        ' ToolStripComboIME_SelectedIndexChanged, which writes back to initial.strIme.
        ToolStripComboIME.SelectedIndex = initial.strIme
        'dwmの設定を取り入れる
        If initial.settingDwm Then
            ' When the saved setting is on, ControlAero(False) runs at start-up and the settings
            ' dialog's check box is synchronised to match.
            dwm = New C_dwm
            dwm.ControlAero(False)
            FormSetting.CheckDwm.Checked = True
        Else
            FormSetting.CheckDwm.Checked = False
        End If
        FormSetting.CheckEmergency.Checked = initial.settingEmergency
        'メインフォームアクティヴ時バージョンチェック
        AddHandler Activated, AddressOf Form1_Activated
        'コマンドラインアドレス
        If str <> "" Then
            ' Runs after tabPageAdd above, so at least one tab exists to receive the command-line
            ' address.
            webTab.WebBrowser(webTab.currentIndex).Navigate(str)
        End If

    End Sub

    'メインフォームアクティヴ時バージョンチェック
    Private Sub Form1_Activated(sender As Object, e As EventArgs)
        ' The handler removes itself before doing anything, so the version check object is created
        ' on the first activation only.
        RemoveHandler Activated, AddressOf Form1_Activated
        vCheck = New C_VersionCheck
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cleared first so any stopwatchDoevent loop returns instead of pumping messages while the
        ' window closes.
        stopwatchDoeventFlag = False
        Try
            ' Stops a running add-in; errors are swallowed because nothing may have been compiled
            ' yet at closing time.
            ToolStripButtonStop_Click(Nothing, Nothing)
        Catch ex As Exception
        End Try
        '初期化設定
        initial.Top = Me.Top
        ' These bounds are what Form1_Load restores next time, subject to its 200-pixel check.
        initial.Left = Me.Left
        initial.Width = Me.Width
        initial.Height = Me.Height
        '書き込み
        initial.Save(initial)
    End Sub

    Private Sub ToolStripMenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemExit.Click
        Me.Close()
    End Sub

    'addInディレクトリ作成
    Private Sub makeaddInDirectory()
        ' Creates documents\lorlatra, then cytology2, then addin, one level at a time. Afterwards
        ' addInDirectory ends at the addin folder and cytology2Directory at the cytology2 folder.
        ' The paths are set even in a second instance.
        addInDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + DOCDIRECTORY1
        cytology2Directory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + DOCDIRECTORY1
        If executedFlag = False AndAlso Not System.IO.Directory.Exists(addInDirectory) Then
            System.IO.Directory.CreateDirectory(addInDirectory)
        End If
        addInDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + DOCDIRECTORY1 + "\" + DOCDIRECTORY2
        cytology2Directory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + DOCDIRECTORY1 + "\" + DOCDIRECTORY2
        If executedFlag = False AndAlso Not System.IO.Directory.Exists(addInDirectory) Then
            System.IO.Directory.CreateDirectory(addInDirectory)
        End If
        addInDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\" + DOCDIRECTORY1 + "\" + DOCDIRECTORY2 + "\" + DOCDIRECTORY3
        If executedFlag = False AndAlso Not System.IO.Directory.Exists(addInDirectory) Then
            System.IO.Directory.CreateDirectory(addInDirectory)
        End If
    End Sub

    'tmpディレクトリ作成
    Private Sub makeTmpDirectory()
        ' The temp folder is lorlatra\cytology2 under the user's temp path. GetTempPath ends in a
        ' backslash, so none is added before TMPDIRECTORY1.
        tmpDirectory = System.IO.Path.GetTempPath() + TMPDIRECTORY1
        If executedFlag = False AndAlso Not System.IO.Directory.Exists(tmpDirectory) Then
            System.IO.Directory.CreateDirectory(tmpDirectory)
        End If
        tmpDirectory = System.IO.Path.GetTempPath() + TMPDIRECTORY1 + "\" + TMPDIRECTORY2
        If executedFlag = False Then
            If Not System.IO.Directory.Exists(tmpDirectory) Then
                System.IO.Directory.CreateDirectory(tmpDirectory)
            End If
        End If
    End Sub

    'URLリストの読み込み
    Private Sub loadUrlList()

        ' Reset before reading so a reload replaces the list instead of appending to it.
        urllist = ""
        'URLリストが存在している場合に初期化
        Try
            ' A missing file is not an error; the list simply stays empty.
            If System.IO.File.Exists(cytology2Directory + "\" + URLLISTFILE) Then
                Dim fileStream As New System.IO.StreamReader( _
                    cytology2Directory + "\" + URLLISTFILE, _
                    System.Text.Encoding.GetEncoding("shift_jis"))
                ' Each line gets CR LF appended, so urlToToolMenu can split the result again on
                ' LF.
                While fileStream.Peek() >= 0
                    urllist = urllist + fileStream.ReadLine + vbCrLf
                End While
                fileStream.Close()
            End If
        Catch ex As Exception
            ' The message names the full path of the list file that could not be read.
            MessageBox.Show(Me, "URLリストが読み取りでオープン出来ませんでした" & vbCrLf & cytology2Directory + "\" + URLLISTFILE, APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    'URLアドレス編集ダイアログ
    Private Sub ToolStripMenuItemURL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemURL.Click
        FormUrl.ShowDialog()
        ' The menu is rebuilt from urllist after the dialog closes, so it shows whatever urllist
        ' holds at that moment.
        urlToToolMenu()
    End Sub

    'URLリストをToolbarMenuに反映
    Private Sub urlToToolMenu()
        Dim urls() As String
        Dim url As String
        Dim dropItem As ToolStripMenuItem
        'ドロップリスト初期化
        ToolStripMenuItemUrlSelect.DropDownItems.Clear()
        'urllistの内容ロード
        urls = urllist.Split(ControlChars.Lf)
        For Each url In urls
            'Windows改行を削除する
            url = url.Trim.Trim(New Char() {ControlChars.Cr, ControlChars.Lf, ControlChars.Tab})

            ' Blank and whitespace-only lines produce no menu entry.
            If url <> "" Then
                dropItem = New ToolStripMenuItem
                ' A single "&" in menu text would be taken as a mnemonic marker and hidden, so it
                ' is doubled; ToolStripMenuItemUrlSelectUrl undoes this.
                dropItem.Text = url.Replace("&", "&&")
                'addする
                ToolStripMenuItemUrlSelect.DropDownItems.Add(dropItem)
                ' Each rebuild creates new items, and Clear above drops the old ones along with
                ' their handlers.
                AddHandler dropItem.Click, AddressOf ToolStripMenuItemUrlSelectUrl
            End If
        Next

    End Sub

    Private Sub ToolStripMenuItemUrlSelectUrl(sender As Object, e As EventArgs)
        Dim current As Integer
        Dim st As String

        ' ToString of a menu item returns its Text, so the doubled "&&" is turned back into the
        ' original URL.
        st = sender.ToString.Replace("&&", "&")
        'アクティヴのタブを探してカレントとする
        For current = 0 To webTab.Length - 1
            ' The loop stops at the first tab index whose webTab entry equals the selected page
            ' index of TabControl1.
            If webTab(current) = TabControl1.SelectedIndex Then
                Exit For
            End If
        Next
        'ユーザーエージェントの設定
        TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        'URLナビゲート
        webTab.TextUrl(current).Text = st
        ' The address box is updated before navigating, so the tab shows the chosen URL even
        ' before the page loads.
        webTab.WebBrowser(current).Navigate(st)

    End Sub

    'アドインプログラム編集ダイアログ
    Private Sub ToolStripMenuItemAddIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemAddIn.Click
        FormAddIn.ShowDialog()
        ' The menu is rescanned after the add-in dialog closes, so files created or deleted there
        ' show up.
        addInToToolMenu()
    End Sub

    'アドインプログラムをToolbarMenuに反映
    Private Sub addInToToolMenu()
        Dim fileNames() As String
        Dim fileName As String
        Dim dropItem As ToolStripMenuItem

        'ドロップリスト初期化
        ToolStripMenuItemAddInSelect.DropDownItems.Clear()
        'ファイル名を拾う
        Try
            ' Subfolders are searched too, and the menu keeps the path below the add-in folder.
            fileNames = System.IO.Directory.GetFiles(addInDirectory, "*.txt", System.IO.SearchOption.AllDirectories)
            ' Each entry is one .txt file; an empty folder leaves the menu empty without error.
            For Each fileName In fileNames
                dropItem = New ToolStripMenuItem
                ' Cutting addInDirectory plus one character removes the folder and its backslash,
                ' e.g. "...\addin\sub\a.txt" gives "sub\a.txt"; "&" is then doubled for display.
                dropItem.Text = fileName.Substring(addInDirectory.Length + 1).Replace("&", "&&")

                ToolStripMenuItemAddInSelect.DropDownItems.Add(dropItem)
                ' Clicking an entry loads and compiles that file through
                ' ToolStripMenuItemaddinSelectAddIn.
                AddHandler dropItem.Click, AddressOf ToolStripMenuItemaddinSelectAddIn
            Next
        Catch ex As Exception
            MessageBox.Show(Me, "アドインプログラムファイル一覧が読み取りでオープン出来ませんでした" & vbCrLf & addInDirectory + "\" + URLLISTFILE, APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    'アドインプログラムをロードする
    Private Sub ToolStripMenuItemaddinSelectAddIn(sender As Object, e As EventArgs)
        ' Cleared up front so a failed read never leaves text from the previous add-in to compile.
        programCode = ""
        Dim LText As String
        Dim LFlag As Boolean
        'アドインプログラムテキストファイル名に変換する
        Dim fName As String
        ' The menu text had "&" doubled, so this undoes it to get the path below addInDirectory
        ' back, where the file is opened.
        fName = sender.ToString.Replace("&&", "&")
        ' LText collects one encoded block; LFlag is true while lines belong to such a block.
        LText = ""
        LFlag = False
        Try
            Dim fileStream As New System.IO.StreamReader( _
                addInDirectory + "\" + fName, _
                System.Text.Encoding.GetEncoding("shift_jis"))
            While fileStream.Peek() >= 0
                ' Trailing blanks are trimmed, so a line holding only spaces counts as the empty
                ' line that ends an encoded block.
                Dim sLine As String = fileStream.ReadLine.TrimEnd
                '圧縮コードが長い場合の判定
                If LFlag Then
                    '圧縮コードの終わりを判定(長さ0で判断)
                    If sLine.Length = 0 Then
                        ' A blank line closes the block; its decoded text is added followed by an
                        ' empty line, and the blank line itself is not copied.
                        LFlag = False
                        programCode += decodeEach(LText) + Environment.NewLine + Environment.NewLine
                    Else
                        ' Continuation lines are glued on with no separator, so one long encoded
                        ' string may be wrapped over many lines.
                        LText += sLine
                    End If
                Else
                    If sLine.StartsWith("@C2ENC:") Then
                        ' The marker line is kept as the start of LText because angouDecode checks
                        ' for the "@C2ENC:" prefix and reads fixed offsets from it.
                        LText = sLine
                        LFlag = True
                    Else
                        ' Ordinary lines are copied with their trailing spaces removed and a
                        ' newline added.
                        programCode += sLine + Environment.NewLine
                    End If
                End If
            End While
            fileStream.Close()
            ' A file that ends inside an encoded block, with no closing blank line, still has that
            ' block decoded.
            If LFlag Then
                programCode += decodeEach(LText) + Environment.NewLine
            End If
        Catch ex As Exception
            MessageBox.Show(Me, "アドインプログラムが読み取りでオープン出来ませんでした" & vbCrLf & addInDirectory + "\" + fName, APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On a read error the method returns before Compile, so the previously compiled add-in
            ' stays in place.
            Exit Sub
        End Try
        ' The file name is recorded only after a full read; Compile uses it for the toolbar
        ' labels.
        programFilename = fName
        Compile()

    End Sub

    ''' <summary>
    ''' Reverses the storage format of an encoded block: angouDecode restores the Base64 text, which
    ''' is decoded to bytes, gunzipped and read as code page 932 text. Any failure, such as a
    ''' rejected header, bad Base64 or a corrupt gzip stream, shows a message and returns three VB
    ''' comment lines instead, so the add-in still compiles without that block.
    ''' </summary>
    Private Function decodeEach(ByVal base64str As String) As String

        Try
            '圧縮解凍
            Dim compBS As Byte() = Convert.FromBase64String(angouDecode(base64str))
            ' The decompression reads from an in-memory copy of the decoded bytes.
            Dim compMS As New System.IO.MemoryStream(compBS)
            Dim gzs As New System.IO.Compression.GZipStream(compMS, _
                          System.IO.Compression.CompressionMode.Decompress)
            Dim decomMS As New System.IO.MemoryStream
            ' A VB array bound of 1024 gives 1025 bytes; the copy loop uses bs.Length, so the size
            ' makes no difference to the result.
            Dim bs(1024) As Byte
            While (True)
                Dim sz As Integer = gzs.Read(bs, 0, bs.Length)
                ' GZipStream.Read returns 0 only at the end of the stream, which ends the copy
                ' loop.
                If (sz = 0) Then
                    Exit While
                End If
                decomMS.Write(bs, 0, sz)
            End While
            decomMS.Close()
            gzs.Close()
            ' Code page 932 is the Japanese Shift_JIS family, the same encoding the add-in files
            ' are read with.
            decodeEach = System.Text.Encoding.GetEncoding(932).GetString(decomMS.ToArray)
        Catch ex As Exception
            MessageBox.Show("アドインプログラムの圧縮コードが破損しています。")
            ' Every returned line starts with an apostrophe, so the substitute text is only
            ' comments once compiled.
            decodeEach = "'////////////////////////////////////////////////////" + Environment.NewLine + _
                         "'アドインプログラムの圧縮コードが破損しています。" + Environment.NewLine + _
                         "'////////////////////////////////////////////////////" + Environment.NewLine
        End Try

    End Function

    Private Function angouDecode(ByVal code As String) As String

        'チェック１
        If code.Length <= 61 Then
            ' With 61 characters or fewer the fixed offsets up to 59 plus a payload from offset 60
            ' cannot all be present.
            code = "illegal"
            Return code
        End If
        'チェック２
        If Not code.StartsWith("@C2ENC:") Then
            code = "illegal"
            Return code
        End If
        'チェック３
        If code.Substring(10, 2) = "02" Then
        Else
            ' Offset 10 must hold "02"; any other two characters are rejected.
            code = "illegal"
            Return code
        End If

        ' The standard Base64 alphabet; num1 to num4 index into it, so each must lie between 0 and
        ' 63 or Substring throws, which decodeEach reports as corrupt.
        Dim angou1 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        ' integerVal reads each two-character field as a decimal number, e.g. " 7" and "07" both
        ' give 7.
        Dim num1 As Integer = integerVal(code.Substring(22, 2))
        Dim num2 As Integer = integerVal(code.Substring(34, 2))
        Dim num3 As Integer = integerVal(code.Substring(46, 2))
        Dim num4 As Integer = integerVal(code.Substring(58, 2))
        ' The payload starts right after the last two-digit field.
        code = code.Substring(60)
        'ディコーディング処理
        code = code.Replace(angou1.Substring(num2, 1), "!")
        code = code.Replace(angou1.Substring(num3, 1), "#")
        code = code.Replace(angou1.Substring(num4, 1), "$")
        code = code.Replace(angou1.Substring(num1, 1), "%")

        ' Placeholders then become the chosen characters shifted by one: the character at num2
        ' becomes the one at num1, num3 becomes num2, num4 becomes num3 and num1 becomes num4;
        ' with num1..num4 = 0..3, "B" becomes "A" and "A" becomes "D".
        code = code.Replace("!", angou1.Substring(num1, 1))
        code = code.Replace("#", angou1.Substring(num2, 1))
        code = code.Replace("$", angou1.Substring(num3, 1))
        code = code.Replace("%", angou1.Substring(num4, 1))
        Return code

    End Function

    '文字入力メニュー（ツールバー版）
    Private Sub ToolStripMenuItemStrPanelTB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemStrPanelTB.Click
        ' The tool-bar panel object is given ToolStripContainer1 and is not kept by this form.
        Dim c_strPanelTB As New C_strPanelTB(ToolStripContainer1)
    End Sub

    '文字入力メニュー
    Private Sub ToolStripMenuItemStrPanel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemStrPanel.Click
        FormStrPanel.Show()
    End Sub

    '日本語入力デフォルト判定(Comboの値を取得してTabcontrolのImemodeをきめる)
    Private Sub ToolStripComboIME_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripComboIME.SelectedIndexChanged
        ' The index is stored in initial so FormClosing saves it; index 0 turns the IME on, every
        ' other index leaves it uncontrolled.
        initial.strIme = ToolStripComboIME.SelectedIndex
        If ToolStripComboIME.SelectedIndex = 0 Then
            TabControl1.ImeMode = ImeMode.On
        Else
            TabControl1.ImeMode = ImeMode.NoControl
        End If
    End Sub

    '新しいタブ
    Private Sub ToolStripMenuItemNewTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemNewTab.Click
        tabPageAdd()
    End Sub

    'タブを複製
    Private Sub ToolStripMenuItemTabDuplicate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemTabDuplicate.Click
        Dim currentUrl As String = ""
        ' The URL is read before tabPageAdd, which may change which tab is current.
        If Not webTab.WebBrowser(webTab.currentIndex).Url Is Nothing Then currentUrl = webTab.WebBrowser(webTab.currentIndex).Url.ToString
        'タブの追加
        tabPageAdd()
        ' A page that has not loaded has no Url, so the duplicate stays a blank tab.
        If currentUrl <> "" Then Me.webTab.WebBrowser(webTab.currentIndex).Navigate(currentUrl)
    End Sub

    '次のタブ
    Private Sub ToolStripMenuItemTabNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemTabNext.Click
        ' The last page is always the "+" page, so fewer than two pages means there is no real tab
        ' to move between.
        If Me.TabControl1.TabCount < 2 Then Return
        ' TabCount - 2 is the last real tab; moving past it wraps to 0, e.g. with 3 tabs plus "+"
        ' the order is 0, 1, 2, 0.
        If Me.TabControl1.SelectedIndex = Me.TabControl1.TabCount - 2 Then
            Me.TabControl1.SelectedIndex = 0
        Else
            Me.TabControl1.SelectedIndex += 1
        End If
    End Sub

    '前のタブ
    Private Sub ToolStripMenuItemTabPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemTabPrev.Click
        If Me.TabControl1.TabCount < 2 Then Return
        If Me.TabControl1.SelectedIndex = 0 Then
            ' From the first tab it wraps to the last real tab, skipping the "+" page.
            Me.TabControl1.SelectedIndex = TabControl1.TabCount - 2
        Else
            Me.TabControl1.SelectedIndex -= 1
        End If
    End Sub

    'タブを閉じる
    Private Sub ToolStripMenuItemTabClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemTabClose.Click
        ' tabPageClose itself refuses to close the only remaining real tab.
        Me.tabPageClose(webTab.currentIndex)
    End Sub

    '新規ウインドウ
    Private Sub ToolStripMenuItemNewWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemNewWindow.Click
        If Not webTab.WebBrowser(webTab.currentIndex).Url Is Nothing Then
            Dim currentUrl As String = webTab.WebBrowser(webTab.currentIndex).Url.ToString
            ' The new process receives the URL as its first non-option argument, which its
            ' Form1_Load navigates to; it also finds this process running and sets executedFlag.
            Process.Start(System.Windows.Forms.Application.ExecutablePath, currentUrl)
        Else
            Process.Start(System.Windows.Forms.Application.ExecutablePath)
        End If
    End Sub

    '新規セッション
    Private Sub ToolStripMenuItemNewBlank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemNewBlank.Click
        ' Starts a second copy of the program with no address, so it opens on its default page.
        Process.Start(System.Windows.Forms.Application.ExecutablePath)
    End Sub

    '名前を付けて保存
    Private Sub ToolStripMenuItemSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemSaveAs.Click
        webTab.WebBrowser(webTab.currentIndex).ShowSaveAsDialog()
    End Sub

    'ページのプロパティ
    Private Sub ToolStripMenuItemProperty_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemProperty.Click
        webTab.WebBrowser(webTab.currentIndex).ShowPropertiesDialog()
    End Sub

    'ページ印刷設定
    Private Sub ToolStripMenuItemPageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemPageSetup.Click
        webTab.WebBrowser(webTab.currentIndex).ShowPageSetupDialog()
    End Sub

    '印刷
    Private Sub ToolStripMenuItemPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemPrint.Click
        webTab.WebBrowser(webTab.currentIndex).ShowPrintDialog()
    End Sub

    '印刷プレビュー
    Private Sub ToolStripMenuItemPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemPrintPreview.Click
        webTab.WebBrowser(webTab.currentIndex).ShowPrintPreviewDialog()
    End Sub

    'タイマー（ツールバー版）
    Private Sub ToolStripMenuItemTimerTB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemTimerTB.Click
        Dim c_timerTB As New C_timerTB(ToolStripContainer1)
    End Sub

    'タイマー（ウインドウ版）
    Private Sub ToolStripMenuItemTimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemTimer.Click
        FormTimer.Show()
    End Sub

    'キャプチャ（ツールバー版）
    Private Sub ToolStripMenuItemCaptureTB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemCaptureTB.Click
        Dim c_captureTB As New C_captureTB(ToolStripContainer1)
    End Sub

    'ユーザーエージェント設定ダイアログ
    Private Sub ToolStripMenuItemUserAgent_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemUserAgent.Click
        FormUserAgent.ShowDialog()
    End Sub

    '画像を数値に変換ダイアログ
    Private Sub ToolStripMenuItemConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemConvert.Click
        FormConvert.ShowDialog()
    End Sub

    '位置測定ダイアログ
    Private Sub ToolStripMenuItemSurvey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemSurvey.Click
        FormSurvey.Show()
    End Sub

    'テーブル操作ダイアログ
    Private Sub ToolStripMenuItemHtml_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemHtml.Click
        FormHtml.Show()
    End Sub

    '設定ダイアログ
    Private Sub ToolStripMenuItemSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemSetting.Click
        FormSetting.ShowDialog()
    End Sub

    'バージョンダイアログ
    Private Sub ToolStripMenuItemVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemVersion.Click
        FormVersion.ShowDialog()
    End Sub

    'インターネットオプション
    Private Sub ToolStripMenuItemInternetOption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemInternetOption.Click
        ' Opens the Windows Internet Options control-panel applet through rundll32.
        Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl")
    End Sub

    'ショートカットをデスクトップへ
    Private Sub ToolStripMenuItemShortcut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemShortcut.Click
        If Not webTab.WebBrowser(webTab.currentIndex).Url Is Nothing Then
            Dim currentUrl As String = webTab.WebBrowser(webTab.currentIndex).Url.ToString
            ' The page title, stripped of characters Windows forbids in file names, names the
            ' shortcut file.
            Dim filename As String = filenameValidation(webTab.WebBrowser(webTab.currentIndex).DocumentTitle())
            If filename = "" Then
                filename = filenameValidation(currentUrl) + ".url"
            Else
                filename = filename + ".url"
            End If
            Dim filepath As String = System.IO.Path.Combine _
              (Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), filename)
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
            ' Append is False, so an existing shortcut of the same name on the desktop is
            ' overwritten.
            Dim writer As New System.IO.StreamWriter(filepath, False, enc)
            ' The two lines form the INI layout Windows reads from .url files.
            writer.WriteLine("[InternetShortcut]")
            writer.WriteLine("URL=" & currentUrl)
            writer.Close()
        Else
            MessageBox.Show(Me, "ページが読み込まれていないか読み込みが完了していない為、ショートカットは作成できませんでした。", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Removes, one at a time, every character that Path.GetInvalidFileNameChars lists; an empty
    ''' input returns empty.
    ''' </summary>
    Public Function filenameValidation(ByVal str As String) As String
        Dim c As String
        For Each c In System.IO.Path.GetInvalidFileNameChars()
            str = str.Replace(c, "")
        Next
        Return str
    End Function

    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        ' Only the "+" page triggers this; ordinary tabs are selected normally.
        If e.TabPage.Text <> "+" Then Return
        ' The selection is cancelled so the "+" page never becomes current; a new real tab is
        ' added in its place.
        e.Cancel = True
        tabPageAdd()
    End Sub

    'タブを追加
    Friend Sub tabPageAdd()
        Dim current As Integer
        ' webTab.tabPageAdd returns the new tab's index, or -1 when no tab was added, in which
        ' case no handlers are attached.
        current = webTab.tabPageAdd()
        If current = -1 Then Exit Sub
        ' Every handler attached here has a matching RemoveHandler in tabPageClose, so the two
        ' lists must change together.
        AddHandler webTab.WebBrowser(current).DocumentCompleted, AddressOf webBrowser_DocumentCompleted
        AddHandler webTab.ButtonExit(current).Click, AddressOf buttonExit_click
        AddHandler webTab.ButtonExit(current).MouseHover, AddressOf buttonExit_mouseHover
        AddHandler webTab.ButtonExit(current).MouseMove, AddressOf buttonExit_mouseMove
        AddHandler webTab.ButtonExit(current).MouseLeave, AddressOf buttonExit_mouseLeave
        AddHandler webTab.ButtonBack(current).Click, AddressOf buttonBack_click
        AddHandler webTab.ButtonBack(current).MouseHover, AddressOf buttonBack_mouseHover
        AddHandler webTab.ButtonBack(current).MouseMove, AddressOf buttonBack_mouseMove
        AddHandler webTab.ButtonBack(current).MouseLeave, AddressOf buttonBack_mouseLeave
        AddHandler webTab.ButtonBack(current).EnabledChanged, AddressOf buttonBack_enabledChanged
        AddHandler webTab.ButtonForward(current).Click, AddressOf buttonForward_click
        AddHandler webTab.ButtonForward(current).MouseHover, AddressOf buttonForward_mouseHover
        AddHandler webTab.ButtonForward(current).MouseMove, AddressOf buttonForward_mouseMove
        AddHandler webTab.ButtonForward(current).MouseLeave, AddressOf buttonForward_mouseLeave
        AddHandler webTab.ButtonForward(current).EnabledChanged, AddressOf buttonForward_enabledChanged
        AddHandler webTab.ButtonReload(current).Click, AddressOf buttonReload_click
        AddHandler webTab.ButtonReload(current).MouseHover, AddressOf buttonReload_mouseHover
        AddHandler webTab.ButtonReload(current).MouseMove, AddressOf buttonReload_mouseMove
        AddHandler webTab.ButtonReload(current).MouseLeave, AddressOf buttonReload_mouseLeave
        AddHandler webTab.ButtonDL(current).Click, AddressOf buttonDL_click
        AddHandler webTab.ButtonDL(current).MouseHover, AddressOf buttonDL_mouseHover
        AddHandler webTab.ButtonDL(current).MouseMove, AddressOf buttonDL_mouseMove
        AddHandler webTab.ButtonDL(current).MouseLeave, AddressOf buttonDL_mouseLeave
        AddHandler webTab.ButtonSearch(current).Click, AddressOf buttonSearch_click
        AddHandler webTab.ButtonSearch(current).MouseHover, AddressOf buttonSearch_mouseHover
        AddHandler webTab.ButtonSearch(current).MouseMove, AddressOf buttonSearch_mouseMove
        AddHandler webTab.ButtonSearch(current).MouseLeave, AddressOf buttonSearch_mouseLeave
        AddHandler webTab.TextUrl(current).KeyDown, AddressOf textUrl_KeyDown
        AddHandler webTab.TextSearch(current).KeyDown, AddressOf textSearch_KeyDown
    End Sub

    'タブを閉じる
    Friend Sub tabPageClose(ByVal current As Integer)
        ' Two pages means one real tab plus the "+" page; the last real tab is never closed.
        If TabControl1.TabPages.Count = 2 Then
            Exit Sub
        End If
        ' The selected index is taken before handlers are removed and passed with the closing
        ' index to webTab.Minus, which performs the removal.
        Dim currentIndex As Integer = TabControl1.SelectedIndex
        'イベント撤去
        RemoveHandler webTab.WebBrowser(current).DocumentCompleted, AddressOf webBrowser_DocumentCompleted
        RemoveHandler webTab.ButtonExit(current).Click, AddressOf buttonExit_click
        RemoveHandler webTab.ButtonExit(current).MouseHover, AddressOf buttonExit_mouseHover
        RemoveHandler webTab.ButtonExit(current).MouseMove, AddressOf buttonExit_mouseMove
        RemoveHandler webTab.ButtonExit(current).MouseLeave, AddressOf buttonExit_mouseLeave
        RemoveHandler webTab.ButtonBack(current).Click, AddressOf buttonBack_click
        RemoveHandler webTab.ButtonBack(current).MouseHover, AddressOf buttonBack_mouseHover
        RemoveHandler webTab.ButtonBack(current).MouseMove, AddressOf buttonBack_mouseMove
        RemoveHandler webTab.ButtonBack(current).MouseLeave, AddressOf buttonBack_mouseLeave
        RemoveHandler webTab.ButtonBack(current).EnabledChanged, AddressOf buttonBack_enabledChanged
        RemoveHandler webTab.ButtonForward(current).Click, AddressOf buttonForward_click
        RemoveHandler webTab.ButtonForward(current).MouseHover, AddressOf buttonForward_mouseHover
        RemoveHandler webTab.ButtonForward(current).MouseMove, AddressOf buttonForward_mouseMove
        RemoveHandler webTab.ButtonForward(current).MouseLeave, AddressOf buttonForward_mouseLeave
        RemoveHandler webTab.ButtonForward(current).EnabledChanged, AddressOf buttonForward_enabledChanged
        RemoveHandler webTab.ButtonReload(current).Click, AddressOf buttonReload_click
        RemoveHandler webTab.ButtonReload(current).MouseHover, AddressOf buttonReload_mouseHover
        RemoveHandler webTab.ButtonReload(current).MouseMove, AddressOf buttonReload_mouseMove
        RemoveHandler webTab.ButtonReload(current).MouseLeave, AddressOf buttonReload_mouseLeave
        RemoveHandler webTab.ButtonDL(current).Click, AddressOf buttonDL_click
        RemoveHandler webTab.ButtonDL(current).MouseHover, AddressOf buttonDL_mouseHover
        RemoveHandler webTab.ButtonDL(current).MouseMove, AddressOf buttonDL_mouseMove
        RemoveHandler webTab.ButtonDL(current).MouseLeave, AddressOf buttonDL_mouseLeave
        RemoveHandler webTab.ButtonSearch(current).Click, AddressOf buttonSearch_click
        RemoveHandler webTab.ButtonSearch(current).MouseHover, AddressOf buttonSearch_mouseHover
        RemoveHandler webTab.ButtonSearch(current).MouseMove, AddressOf buttonSearch_mouseMove
        RemoveHandler webTab.ButtonSearch(current).MouseLeave, AddressOf buttonSearch_mouseLeave
        RemoveHandler webTab.TextUrl(current).KeyDown, AddressOf textUrl_KeyDown
        RemoveHandler webTab.TextSearch(current).KeyDown, AddressOf textSearch_KeyDown
        '削除
        webTab.Minus(current, currentIndex)
    End Sub

    Private Sub buttonExit_click(ByVal sender As Object, ByVal e As EventArgs)
        ' Same guard as tabPageClose, checked here before the sender is looked up.
        If TabControl1.TabPages.Count = 2 Then
            Exit Sub
        End If
        Dim current As Integer
        ' The clicked button is matched against each tab's close button to find which tab to
        ' close.
        current = webTab.ButtonExitEquals(sender)
        If current = -1 Then Exit Sub
        tabPageClose(current)
    End Sub

    '完了処理
    Private Sub webBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        Dim text As String
        current = webTab.WebBrowserEquals(sender)
        ' Events from a browser no longer held by webTab are ignored.
        If current = -1 Then Return

        '戻るボタンの使用可能状況を変更する
        webTab.ButtonBack(current).Enabled = webTab.WebBrowser(current).CanGoBack()
        '進むボタンの使用可能状況を変更する
        webTab.ButtonForward(current).Enabled = webTab.WebBrowser(current).CanGoForward()
        'アドレスバーに表示しているURLを変更する
        text = webTab.WebBrowser(current).Url.AbsoluteUri
        webTab.TextUrl(current).Text = text
        'タブの名前を変更する
        If webTab.WebBrowser(current).DocumentTitle.Length > 20 Then
            ' Titles longer than 20 characters are cut to 20 and ".." is appended, e.g. a
            ' 25-character title shows its first 20 characters plus "..".
            text = webTab.WebBrowser(current).DocumentTitle.Substring(0, 20)
            webTab.TabPage(current).Text = text + ".."
        Else
            webTab.TabPage(current).Text = webTab.WebBrowser(current).DocumentTitle
        End If
        'Webのページが動的に変わった場合の処理
        TabBrowser.Document___Completed()
    End Sub


    '「戻る」ボタンのクリックイベント
    Private Sub buttonBack_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        ' Each navigation button finds its own tab from the sender, so the action applies to that
        ' tab even if another one is selected.
        current = webTab.ButtonBackEquals(sender)
        If current = -1 Then Exit Sub
        'エンコーディング設定せずに動作
        webTab.WebBrowser(current).GoBack()
    End Sub

    '「進む」ボタンのクリックイベント
    Private Sub buttonForward_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonForwardEquals(sender)
        If current = -1 Then Exit Sub
        webTab.WebBrowser(current).GoForward()
    End Sub

    '「再読み込み」ボタンのクリックイベント
    Private Sub buttonReload_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonReloadEquals(sender)
        If current = -1 Then Exit Sub
        'ユーザーエージェントの設定
        TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        webTab.WebBrowser(current).Refresh()
    End Sub

    '「ダウンロード」ボタンのクリックイベント
    Private Sub buttonDL_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonDLEquals(sender)
        If current = -1 Then Exit Sub
        'ユーザーエージェントの設定
        TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        'URLナビゲート
        webTab.WebBrowser(current).Navigate(webTab.TextUrl(current).Text)
    End Sub

    '「検索」ボタンのクリックイベント
    Private Sub buttonSearch_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonSearchEquals(sender)
        If current = -1 Then Exit Sub
        'ユーザーエージェントの設定
        TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        'Google検索
        webTab.WebBrowser(current).Navigate(makeSearchUrl(current))
    End Sub

    'テキストボックス「URL入力欄」で［Enter］キーを押されたときのイベント
    Private Sub textUrl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Every other key passes straight through to the text box.
        If e.KeyCode <> Keys.Enter Then Return
        Dim current As Integer
        current = webTab.TextUrlEquals(sender)
        If current = -1 Then Exit Sub
        'ユーザーエージェントの設定
        TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        'URLナビゲート
        webTab.WebBrowser(current).Navigate(webTab.TextUrl(current).Text)
    End Sub

    'テキストボックス「検索入力欄」で［Enter］キーを押されたときのイベント
    Private Sub textSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Return
        Dim current As Integer
        current = webTab.TextSearchEquals(sender)
        If current = -1 Then Exit Sub
        'ユーザーエージェントの設定
        TabBrowser.UserAgent = FormUserAgent.TextUserAgentSelect.Text
        'Google検索
        webTab.WebBrowser(current).Navigate(makeSearchUrl(current))
    End Sub

    '検索のアドレスを作り出して返す
    Private Function makeSearchUrl(ByVal current As Integer) As String
        Dim text As String
        Dim url As String
        ' EscapeDataString percent-encodes spaces, non-ASCII text and the query's own characters
        ' such as "&", "#" and "+", so "a b&c" becomes "a%20b%26c".
        text = Uri.EscapeDataString(webTab.TextSearch(current).Text)
        ' The escaped text goes into q; ie=UTF-8 matches EscapeDataString, which encodes non-ASCII
        ' text as UTF-8.
        url = "http://www.google.co.jp/search?hl=ja&ie=UTF-8&q=" & text & "&pws=0"
        Return url
    End Function

    'mouseHover時に画像変更（exit）
    Private Sub buttonExit_mouseHover(ByVal sender As Object, ByVal e As EventArgs)
        ' Hover and move both switch to the "2" image so the highlight reappears whenever the
        ' pointer moves over the button; leave restores the plain image.
        Dim current As Integer
        current = webTab.ButtonExitEquals(sender)
        If current = -1 Then Exit Sub
        'ボタン画像の追加
        webTab.ButtonExit(current).Image = New Bitmap(GetType(Form1), "exit2.gif")
    End Sub
    'mouseMove時に画像変更（exit）
    Private Sub buttonExit_mouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonExitEquals(sender)
        If current = -1 Then Exit Sub
        'ボタン画像の追加
        webTab.ButtonExit(current).Image = New Bitmap(GetType(Form1), "exit2.gif")
    End Sub
    'mouseLeave時に画像変更（exit）
    Private Sub buttonExit_mouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonExitEquals(sender)
        If current = -1 Then Exit Sub
        'ボタン画像の追加
        webTab.ButtonExit(current).Image = New Bitmap(GetType(Form1), "exit.gif")
    End Sub

    'mouseHover時に画像変更（back）
    Private Sub buttonBack_mouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonBackEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonBack(current).Image = New Bitmap(GetType(Form1), "back2.gif")
    End Sub
    'mouseMove時に画像変更（back）
    Private Sub buttonBack_mouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonBackEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonBack(current).Image = New Bitmap(GetType(Form1), "back2.gif")
    End Sub
    'mouseLeave時に画像変更（back）
    Private Sub buttonBack_mouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonBackEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonBack(current).Image = New Bitmap(GetType(Form1), "back.gif")
    End Sub
    'enableChanged時に画像変更（back）
    Private Sub buttonBack_enabledChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonBackEquals(sender)
        If current = -1 Then Exit Sub
        ' Runs whenever DocumentCompleted changes Enabled; a disabled button gets the "3" image
        ' and an enabled one the plain image.
        If webTab.ButtonBack(current).Enabled Then
            webTab.ButtonBack(current).Image = New Bitmap(GetType(Form1), "back.gif")
        Else
            webTab.ButtonBack(current).Image = New Bitmap(GetType(Form1), "back3.gif")
        End If
    End Sub

    'mouseHover時に画像変更（forward）
    Private Sub buttonForward_mouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonForwardEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonForward(current).Image = New Bitmap(GetType(Form1), "forward2.gif")
    End Sub
    'mouseMove時に画像変更（forward）
    Private Sub buttonForward_mouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonForwardEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonForward(current).Image = New Bitmap(GetType(Form1), "forward2.gif")
    End Sub
    'mouseLeave時に画像変更（forward）
    Private Sub buttonForward_mouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonForwardEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonForward(current).Image = New Bitmap(GetType(Form1), "forward.gif")
    End Sub
    'enableChanged時に画像変更（forward）
    Private Sub buttonForward_enabledChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonForwardEquals(sender)
        If current = -1 Then Exit Sub
        If webTab.ButtonForward(current).Enabled Then
            webTab.ButtonForward(current).Image = New Bitmap(GetType(Form1), "forward.gif")
        Else
            webTab.ButtonForward(current).Image = New Bitmap(GetType(Form1), "forward3.gif")
        End If
    End Sub

    'mouseHover時に画像変更（reload）
    Private Sub buttonReload_mouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonReloadEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonReload(current).Image = New Bitmap(GetType(Form1), "reload2.gif")
    End Sub
    'mouseMove時に画像変更（reload）
    Private Sub buttonReload_mouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonReloadEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonReload(current).Image = New Bitmap(GetType(Form1), "reload2.gif")
    End Sub
    'mouseLeave時に画像変更（reload）
    Private Sub buttonReload_mouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonReloadEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonReload(current).Image = New Bitmap(GetType(Form1), "reload.gif")
    End Sub

    'mouseHover時に画像変更（download）
    Private Sub buttonDL_mouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonDLEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonDL(current).Image = New Bitmap(GetType(Form1), "download2.gif")
    End Sub
    'mouseMove時に画像変更（download）
    Private Sub buttonDL_mouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonDLEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonDL(current).Image = New Bitmap(GetType(Form1), "download2.gif")
    End Sub
    'mouseLeave時に画像変更（download）
    Private Sub buttonDL_mouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonDLEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonDL(current).Image = New Bitmap(GetType(Form1), "download.gif")
    End Sub

    'mouseHover時に画像変更（search）
    Private Sub buttonSearch_mouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonSearchEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonSearch(current).Image = New Bitmap(GetType(Form1), "search2.gif")
    End Sub
    'mouseMove時に画像変更（search）
    Private Sub buttonSearch_mouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonSearchEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonSearch(current).Image = New Bitmap(GetType(Form1), "search2.gif")
    End Sub
    'mouseLeave時に画像変更（search）
    Private Sub buttonSearch_mouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim current As Integer
        current = webTab.ButtonSearchEquals(sender)
        If current = -1 Then Exit Sub
        webTab.ButtonSearch(current).Image = New Bitmap(GetType(Form1), "search.gif")
    End Sub

    ''' <summary>
    ''' Parses the leading decimal integer of a string in a lenient way and returns 0 for null,
    ''' empty or all-blank input. Leading blanks, full-width spaces, tabs, CR and LF are skipped, an
    ''' optional sign follows, then digits are read with blanks between them ignored until the first
    ''' other character. For example "  -0 42x" skips the spaces, takes "-", skips "0", skips the
    ''' space, reads 4 and 2, stops at "x" and returns -42.
    ''' </summary>
    Friend Function integerVal(ByVal stTarget As String) As Integer

        Dim bolSign As Boolean
        Dim i As Integer
        Dim lngLength As Integer
        Dim lngCount As Integer
        Dim chrTarget As Char
        Dim douNumber As Double

        ' Null and empty input return 0 without scanning.
        If stTarget Is Nothing OrElse stTarget = "" Then
            Return 0
        End If

        lngLength = stTarget.Length()

        For i = 0 To lngLength - 1
            Select Case stTarget(i)
                Case " "c, "　"c, ControlChars.Tab
                    'パスする
                Case ControlChars.Cr, ControlChars.Lf
                    'パスする
                Case Else
                    Exit For
            End Select
        Next

        ' A string of blanks only leaves i at the end and returns 0.
        If i >= lngLength Then
            Return 0
        End If

        '符号の判定
        Select Case stTarget(i)
            ' Only one sign character is accepted; a second sign falls to Case Else in the digit
            ' loop and ends parsing.
            Case "-"c
                bolSign = True
                i += 1
            Case "+"c
                i += 1
        End Select

        lngCount = 0
        douNumber = 0

        ' Blanks are skipped inside the number too, so "1 2" reads as 12.
        Do While i < lngLength
            chrTarget = stTarget(i)
            Select Case chrTarget
                Case " "c, "　"c, ControlChars.Tab
                    'パスする
                    i += 1
                Case ControlChars.Cr, ControlChars.Lf
                    'パスする
                    i += 1
                Case "0"c
                    i += 1
                    '1文字目が"0"の場合は、カウントしない
                    If lngCount Then
                        ' lngCount is zero until the first non-zero digit, so leading zeros are
                        ' skipped; they would not change the value anyway.
                        lngCount += 1
                        douNumber = douNumber * 10 + _
                                    Double.Parse(chrTarget.ToString)
                    End If
                Case "1"c To "9"c
                    i += 1
                    lngCount += 1
                    douNumber = douNumber * 10 + _
                                Double.Parse(chrTarget.ToString)
                Case Else
                    Exit Do
            End Select
        Loop

        ' The value is kept in a Double; only an infinite result is turned into 0 here.
        If Double.IsInfinity(douNumber) Then
            Return 0
        Else
            If bolSign Then
                Return CInt(-douNumber)
            Else
                Return CInt(douNumber)
            End If
        End If

    End Function

    ''' <summary>
    ''' Waits about num milliseconds while still pumping window messages: each pass runs DoEvents
    ''' and sleeps 10 ms. The stopwatch is started and stopped around each pass, so
    ''' ElapsedMilliseconds adds up the time spent in the passes.
    ''' </summary>
    Private Sub stopwatchDoevent(ByVal num As Integer)

        Dim stopwatch As New Stopwatch 'ストップウォッチの変数
        ' Loops while the form is open; FormClosing clears the flag so the wait returns at once.
        While (stopwatchDoeventFlag)
            '経過時間の計測開始
            stopwatch.Start()
            'Application.DoEvents()と、
            Call System.Windows.Forms.Application.DoEvents()
            'Threading.Thread.Sleep(ミリ秒)を組み合わせる。
            System.Threading.Thread.Sleep(10)
            '経過時間の計測終了
            stopwatch.Stop()
            'ミリ秒単位での経過時間を求める
            If stopwatch.ElapsedMilliseconds > num Then
                Exit While
            End If
        End While
        stopwatch = Nothing

    End Sub

    ''' <summary>
    ''' Compares whole strings, so a longer string such as "5x" also falls between "0" and "9" and
    ''' returns True.
    ''' </summary>
    Private Function isNum(ByVal str As String) As Boolean
        If str >= "0" AndAlso str <= "9" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Upper-cases before comparing, so both cases of a single letter pass; like isNum, it compares
    ''' whole strings.
    ''' </summary>
    Private Function isAlphabet(ByVal str As String) As Boolean
        If str.ToUpper() >= "A" AndAlso str.ToUpper() <= "Z" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Turns "#RRGGBB" into a decimal string with the bytes in reverse order, blue highest and red
    ''' lowest. "#102030" gives &amp;H302010, which is "3153936". A "#" string of any other length
    ''' returns "0", and a string without "#" is returned unchanged. At least one character is
    ''' needed, because str(0) is read first.
    ''' </summary>
    Private Function hexToIntStr(ByVal str As String) As String
        If str(0) = "#"c Then
            If str.Length = 7 Then
                Dim tmp As Integer = 0
                ' Characters 5 and 6 are the blue pair and go into bits 16 to 23.
                tmp = tmp + (hexToInt(str.Substring(5, 1)) << 20)
                tmp = tmp + (hexToInt(str.Substring(6, 1)) << 16)
                tmp = tmp + (hexToInt(str.Substring(3, 1)) << 12)
                tmp = tmp + (hexToInt(str.Substring(4, 1)) << 8)
                ' The red pair at 1 and 2 ends up in the lowest byte.
                tmp = tmp + (hexToInt(str.Substring(1, 1)) << 4)
                tmp = tmp + (hexToInt(str.Substring(2, 1)))
                Return tmp.ToString
            Else
                Return "0"
            End If
        Else
            Return str
        End If

    End Function

    ''' <summary>
    ''' Case-insensitive single hex digit to value; any other text, including an empty string, gives
    ''' 0.
    ''' </summary>
    Private Function hexToInt(ByVal str As String) As Integer
        Select Case str.ToUpper()
            Case "F"
                Return 15
            Case "E"
                Return 14
            Case "D"
                Return 13
            Case "C"
                Return 12
            Case "B"
                Return 11
            Case "A"
                Return 10
            Case "9"
                Return 9
            Case "8"
                Return 8
            Case "7"
                Return 7
            Case "6"
                Return 6
            Case "5"
                Return 5
            Case "4"
                Return 4
            Case "3"
                Return 3
            Case "2"
                Return 2
            Case "1"
                Return 1
            Case "0"
                Return 0
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Maps the running Windows version to a small integer: 1 for 95, 98, Me, NT 4.0 and anything
    ''' not listed, 2 for 2000, XP and Server 2003, 3 for Vista (6.0) and 4 for Windows 7 (6.1).
    ''' Versions reporting 6.2 or higher match no case and keep the default 1.
    ''' </summary>
    Private Function getWindowsVersion() As Integer

        Dim os As System.OperatingSystem = System.Environment.OSVersion
        Dim osVersion As String
        Dim osInt As Integer
        osVersion = "不明"
        osInt = 1

        ' Platforms other than Win32Windows and Win32NT keep the starting value of 1.
        Select Case os.Platform
            'Windows95/98/Me
            Case PlatformID.Win32Windows
                'Windows95/98/Me以外は処理しない
                If os.Version.Major = 4 Then
                    Select Case os.Version.Minor
                        Case 0
                            osVersion = "Windows 95"
                            osInt = 1
                        Case 10
                            osVersion = "Windows 98"
                            osInt = 1
                        Case 90
                            osVersion = "Windows Me"
                            osInt = 1
                    End Select
                End If

            Case PlatformID.Win32NT
                'WindowsNT4.0
                If os.Version.Major = 4 Then
                    osVersion = "Windows NT 4.0"
                    osInt = 1
                    'Windows2000以降を調べる
                ElseIf os.Version.Major = 5 Then
                    Select Case os.Version.Minor
                        Case 0
                            osVersion = "Windows 2000"
                            osInt = 2
                        Case 1
                            osVersion = "Windows XP"
                            osInt = 2
                        Case 2
                            osVersion = "Windows Server 2003"
                            osInt = 2
                    End Select
                ElseIf os.Version.Major = 6 Then
                    Select Case os.Version.Minor
                        Case 0
                            osVersion = "Windows Vista"
                            osInt = 3
                        Case 1
                            osVersion = "Windows 7"
                            osInt = 4
                    End Select
                End If

        End Select

        ' Only the integer is returned; the osVersion text stays inside the method.
        Return osInt

    End Function

    'コンパイル
    Private Sub Compile()

        ' Builds the current programCode together with the embedded template into an in-memory
        ' assembly and looks up its AddIn and Std types. On compile errors it lists every error in
        ' one message box; on success it sets the bar to READY, then creates the AddIn object and
        ' runs its optional AddIn_Load.
        Dim cResults As CompilerResults
        Dim cParameters As CompilerParameters
        Dim cProvider As Microsoft.VisualBasic.VBCodeProvider
        Dim assemblies As Reflection.Assembly
        Dim f_template As System.IO.Stream
        Dim s_template As String
        Dim er As CompilerError
        Dim tmp As String

        'コンパイル処理
        If programCode Is Nothing OrElse _
                programCode = "" Then
            ' An empty add-in, e.g. after a failed file read, is not compiled and the previous
            ' compilation stays active.
            Return
        End If

        ' The bar shows the compiling state and is repainted through DoEvents before the compiler
        ' is called.
        toolStripCompile("COMPILE", programFilename)
        '改行コードがない場合追加する
        If programCode.Substring(programCode.Length - 1, 1) <> vbLf Then
            ' The add-in text must end in a newline so the template starts on a line of its own
            ' and its first line is not joined to the add-in's last line.
            programCode += vbCrLf
        End If

        'テンプレートを読み込む
        assemblies = Reflection.Assembly.GetExecutingAssembly()
        ' The template is an embedded resource of this executable, read as UTF-8.
        f_template = assemblies.GetManifestResourceStream("cytology2.CompileClass.txt")
        s_template = New System.IO.StreamReader(f_template, System.Text.Encoding.UTF8).ReadToEnd
        f_template.Close()

        'コンパイラオブジェクトの作成 
        cProvider = New Microsoft.VisualBasic.VBCodeProvider()

        ' パラメータを設定する 
        cParameters = New CompilerParameters()
        '出力がメモリ上のアセンブリであるようにする 
        cParameters.GenerateInMemory = True
        '参照するアセンブリを追加する 
        cParameters.ReferencedAssemblies.Add("System.Windows.Forms.dll")
        ' These assemblies, listed here, are referenced explicitly for the compiled code alongside
        ' any defaults the provider supplies.
        cParameters.ReferencedAssemblies.Add("System.Drawing.dll")
        cParameters.ReferencedAssemblies.Add("System.Data.dll")

        'ソースファイルのコンパイル 
        cResults = cProvider.CompileAssemblyFromSource( _
            cParameters, _
            programCode + s_template)


        ' The add-in text comes first in the compiled source, so error lines count from the top of
        ' the text as assembled, where each decoded block stands in for its encoded lines.
        If cResults.Errors.Count > 0 Then
            'エラーの発生していたときの処理
            tmp = ""
            'エラーを表示する
            For Each er In cResults.Errors
                ' One line per error, with line, column, error number and text.
                tmp += "Line:" & er.Line & " Column:" & er.Column _
                       & " :" & er.ErrorNumber & ":" & er.ErrorText & vbCrLf
            Next
            toolStripCompile("ERROR", "")
            MessageBox.Show(Me, tmp, APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'クラスが作成されていない場合
            Try
                ' Passing True makes GetType throw when no AddIn class exists, which lands in the
                ' message asking for an AddIn class.
                compileTypeAddin = cResults.CompiledAssembly.GetType("AddIn", True)
            Catch ex As Exception
                toolStripCompile("ERROR", "")
                MessageBox.Show(Me, "プログラムコードはAddInクラスで作成します", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Try
                ' Without True, GetType returns Nothing rather than throwing when Std is missing.
                compileTypeStandard = cResults.CompiledAssembly.GetType("Std")
            Catch ex As Exception
                toolStripCompile("ERROR", "")
                MessageBox.Show(Me, "クラスStdを組み込みできませんでした", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' CLEAR disposes the previous add-in toolbar, so READY creates an empty ToolStrip3 for
            ' the new add-in.
            toolStripCompile("CLEAR", "")
            toolStripCompile("READY", programFilename)
            ' AddIn_Load runs only when the instance was created.
            If addInNew() Then
                addInLoad()
            End If
        End If

    End Sub

    '実行
    Private Function addInNew() As Boolean

        'クラスのインスタンス生成後の処理
        If Not executeInitial() Then
            ' Std's static properties are set first, so the AddIn constructor can already use
            ' them.
            Return False
        End If

        Try
            ' CreateInstance with an empty argument array calls AddIn's parameterless constructor.
            AddInInstance = compileTypeAddin.InvokeMember(Nothing, _
                System.Reflection.BindingFlags.CreateInstance, _
                Nothing, Nothing, New Object() {})
            Return True
        Catch ex As Exception
            MessageBox.Show(Me, "ユーザープログラム実行中にエラーが発生しました 開始場所:New()" + vbCrLf + _
            vbCrLf + ex.ToString(), APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return False

    End Function

    'インスタンスのメソッド実行（AddIn_Load）
    Private Sub addInLoad()
        ' AddIn_Load is optional; when the method is absent nothing is called.
        If compileTypeAddin.GetMethod("AddIn_Load") Is Nothing Then
        Else
            Try
                ' Any exception from the add-in is shown in full, including its stack trace, and
                ' the add-in stays loaded.
                compileTypeAddin.InvokeMember("AddIn_Load",
                                              Reflection.BindingFlags.InvokeMethod,
                                              Nothing,
                                              AddInInstance,
                                              New Object() {})
            Catch ex As Exception
                MessageBox.Show(Me, "ユーザープログラム実行中にエラーが発生しました 開始場所:AddIn_Load()" + vbCrLf + _
                vbCrLf + ex.ToString(), APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    '実行ボタン
    Friend Sub ToolStripButtonExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'ToolStrip3がないときは実行させない
        If ToolStrip3 Is Nothing Then Return
        '実行中は実行させない
        If ToolStrip2ButtonExec.Checked Then Return
        'インスタンス化チェック
        If Not FormSetting.CheckEmergency.Checked Then
            ' An emergency object is created only when the settings check box is unchecked;
            ' otherwise emergencyInstance keeps whatever it held.
            emergencyInstance = New C_emergency(True)
        End If
        ' StopFlag is cleared before every start, so a previous stop does not end the new run at
        ' once.
        compileTypeStandard.GetProperty("StopFlag").
                            SetValue(Nothing,
                                     False,
                                     Nothing)

        ' Without an AddIn_Start method nothing runs and the bar stays in the READY state.
        If compileTypeAddin.GetMethod("AddIn_Start") IsNot Nothing Then
            ' EXECUTE sets the run button's Checked state, which blocks a second start and enables
            ' the stop handler.
            toolStripCompile("EXECUTE", programFilename)
            Try
                compileTypeAddin.InvokeMember("AddIn_Start",
                                              Reflection.BindingFlags.InvokeMethod,
                                              Nothing,
                                              AddInInstance,
                                              New Object() {})
            Catch ex As Exception
                MessageBox.Show(Me, "ユーザープログラム実行中にエラーが発生しました 開始場所:AddIn_Start()" + vbCrLf + _
                vbCrLf + ex.ToString(), APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    '停止ボタン
    Friend Sub ToolStripButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '処理メニュー実行中のみ
        If ToolStrip2ButtonExec Is Nothing OrElse
           Not ToolStrip2ButtonExec.Checked Then Return
        'AddIn終了
        ' StopFlag is raised before AddIn_Stop is called, so add-in loops polling it can end while
        ' AddIn_Stop runs.
        compileTypeStandard.GetProperty("StopFlag").
                            SetValue(Nothing,
                                     True,
                                     Nothing)
        'インスタンス解除
        If emergencyInstance IsNot Nothing Then emergencyInstance.EmergencySet(False)
        ' EmergencySet(False) runs before the reference is dropped; the next start creates a new
        ' instance if the setting allows.
        emergencyInstance = Nothing
        ' AddIn_Stop is optional and is called after StopFlag has been raised.
        If compileTypeAddin.GetMethod("AddIn_Stop") IsNot Nothing Then
            Try
                compileTypeAddin.InvokeMember("AddIn_Stop",
                                              Reflection.BindingFlags.InvokeMethod,
                                              Nothing,
                                              AddInInstance,
                                              New Object() {})
            Catch ex As Exception
                MessageBox.Show(Me, "ユーザープログラム実行中にエラーが発生しました 開始場所:AddIn_Stop()" + vbCrLf + _
                vbCrLf + ex.ToString(), APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' The bar returns to READY, which clears the busy flag so the add-in can be started again.
        toolStripCompile("READY", programFilename)
    End Sub

    'コンパイルされたプログラムから呼び出される終了処理
    Private Shared Sub exitAddIn()
        ' Shared so that it can be wrapped in a delegate for the compiled code; it stops through
        ' the default Form1 instance.
        Form1.ToolStripButtonStop_Click(Nothing, Nothing)
    End Sub

    Private Shared Sub stopFlag(bool As Boolean)
        ' Writes the host's own Std class, compiled into this program, which is a separate type
        ' from the compiled Std whose StopFlag is set through compileTypeStandard.
        Std.e___StopFlag = bool
    End Sub

    'クラスのインスタンス生成後の処理
    Private Function executeInitial() As Boolean

        ' Every property written below must exist on the compiled Std; a missing one makes
        ' GetProperty return Nothing, the SetValue call throws, and the catch reports that
        ' preparation failed.
        Try
            ' Type.GetType with a namespace-qualified name searches this executable, so these are
            ' the host's own classes handed to the add-in as Type objects.
            Dim typeScreenHwnd As Type = System.Type.GetType("cytology2.ScreenHwnd")
            Dim typeClientHwnd As Type = System.Type.GetType("cytology2.ClientHwnd")
            Dim typeTextLabel As Type = System.Type.GetType("cytology2.TextLabel")
            Dim typeTabBrowser As Type = System.Type.GetType("cytology2.TabBrowser")
            Dim typeStdFunc As Type = System.Type.GetType("cytology2.StdFunc")
            Dim typeExcelSheet As Type = System.Type.GetType("cytology2.ExcelSheet")
            Dim typeWebMail As Type = System.Type.GetType("cytology2.WebMail")
            Dim typeWebFtp As Type = System.Type.GetType("cytology2.WebFtp")
            compileTypeStandard.GetProperty("Type___ScreenHwnd").
                                SetValue(Nothing,
                                         typeScreenHwnd,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___ClientHwnd").
                                SetValue(Nothing,
                                         typeClientHwnd,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___TextLabel").
                                SetValue(Nothing,
                                         typeTextLabel,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___TabBrowser").
                                SetValue(Nothing,
                                         typeTabBrowser,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___StdFunc").
                                SetValue(Nothing,
                                         typeStdFunc,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___ExcelSheet").
                                SetValue(Nothing,
                                         typeExcelSheet,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___WebMail").
                                SetValue(Nothing,
                                         typeWebMail,
                                         Nothing)
            compileTypeStandard.GetProperty("Type___WebFtp").
                                SetValue(Nothing,
                                         typeWebFtp,
                                         Nothing)
            ' The delegates let code in the compiled assembly call back into these Shared methods
            ' of the form.
            compileTypeStandard.GetProperty("AddressOf___exitAddIn").
                                SetValue(Nothing,
                                         New exitAddInDelegate(AddressOf exitAddIn),
                                         Nothing)
            compileTypeStandard.GetProperty("AddressOf___addInMenuAdd").
                                SetValue(Nothing,
                                         New addInMenuAddDelegate(AddressOf addInMenuAdd),
                                         Nothing)
            compileTypeStandard.GetProperty("AddressOf___addInMenuAddOnce").
                                SetValue(Nothing,
                                         New addInMenuAddOnceDelegate(AddressOf addInMenuAddOnce),
                                         Nothing)
            compileTypeStandard.GetProperty("AddressOf___addInMenuRemove").
                                SetValue(Nothing,
                                         New addInMenuRemoveDelegate(AddressOf addInMenuRemove),
                                         Nothing)
            compileTypeStandard.GetProperty("AddressOf___stopFlag").
                                SetValue(Nothing,
                                         New stopFlagDelegate(AddressOf stopFlag),
                                         Nothing)
            compileTypeStandard.GetProperty("Platform").
                                SetValue(Nothing,
                                         "CYTOLOGY",
                                         Nothing)
            compileTypeStandard.GetProperty("Version").
                                SetValue(Nothing,
                                         Application.ProductVersion,
                                         Nothing)
            ' The add-in receives this form as its owner window.
            compileTypeStandard.GetProperty("Owner").
                                SetValue(Nothing,
                                         Me,
                                         Nothing)
            compileTypeStandard.GetProperty("StopFlag").
                                SetValue(Nothing,
                                         False,
                                         Nothing)
            ' Clears the host-side Std flag as well, matching the compiled StopFlag set just
            ' above.
            stopFlag(False)

        Catch ex As Exception
            toolStripCompile("ERROR", "")
            MessageBox.Show(Me, "アドインプログラムの実行準備ができませんでした", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        ' Screen coordinates of the browser are needed before the add-in runs; failing to get them
        ' aborts the start.
        If Not setRectangle() Then
            toolStripCompile("ERROR", "")
            MessageBox.Show(Me, "ウインドウ位置情報がセット出来ませんでした", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Removing before adding keeps exactly one Move and one Resize subscription after any
        ' number of compiles.
        RemoveHandler Me.Move, AddressOf Form1_Move
        RemoveHandler Me.Resize, AddressOf Form1_Resize
        AddHandler Me.Move, AddressOf Form1_Move
        AddHandler Me.Resize, AddressOf Form1_Resize

        Return True

    End Function

    'ウインドウ座標セット
    Friend Function setRectangle() As Boolean

        ' While minimised the previous coordinates are kept and the call counts as a success.
        If Me.WindowState = FormWindowState.Minimized Then
            Return True
        End If

        Try
            '基準となるWebBrowser
            Dim wb As WebBrowser = Nothing
            For i As Integer = 0 To webTab.Length - 1
                ' Each created browser is focused in turn; the loop stops at the first that takes
                ' the focus, otherwise wb is the last created one.
                If webTab.WebBrowser(i) IsNot Nothing AndAlso webTab.WebBrowser(i).Created Then
                    wb = webTab.WebBrowser(i)
                    wb.Focus()
                    ' If no browser has been created, wb stays Nothing and the next line throws,
                    ' which returns False.
                    If wb.ContainsFocus Then Exit For
                End If
            Next

            ' Converting the client origin to screen coordinates gives the browser's top-left
            ' point on screen.
            Dim clntP As Point = wb.ClientRectangle.Location
            Dim wbP As Point = wb.PointToScreen(clntP)
            ScreenHwnd.e___screenHwnd_left = wbP.X
            ScreenHwnd.e___screenHwnd_top = wbP.Y
            ' Right and bottom add the control's Right and Bottom, which are measured within its
            ' parent, to that screen point.
            ScreenHwnd.e___screenHwnd_right = wbP.X + wb.Right
            ScreenHwnd.e___screenHwnd_bottom = wbP.Y + wb.Bottom

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    'フォームを変更された場合に全てのパラメータを再設定
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As EventArgs)
        ' Bounds are recomputed after every move and resize once an add-in has been prepared, and
        ' a failure is reported each time.
        If Not setRectangle() Then
            toolStripCompile("ERROR", "")
            MessageBox.Show(Me, "ウインドウ位置情報がセット出来ませんでした", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As EventArgs)
        If Not setRectangle() Then
            toolStripCompile("ERROR", "")
            MessageBox.Show(Me, "ウインドウ位置情報がセット出来ませんでした", APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    'ToolStripの表示
    Private Sub toolStripCompile(ByVal mode As String, ByVal str As String)
        ' Removes and disposes the previous run bar and its buttons, then builds a new one for the
        ' given mode: COMPILE shows a busy label, READY offers a working run button, EXECUTE a
        ' working stop button. CLEAR and ERROR also dispose the add-in toolbar. str is the add-in
        ' file name, shown without its extension.
        If ToolStrip2ButtonExec IsNot Nothing Then
            ToolStrip2ButtonExec.Dispose()
            ToolStrip2ButtonExec = Nothing
        End If
        If ToolStrip2ButtonStop IsNot Nothing Then
            ToolStrip2ButtonStop.Dispose()
            ToolStrip2ButtonStop = Nothing
        End If
        If ToolStrip2 IsNot Nothing Then
            ToolStripContainer1.TopToolStripPanel.Controls.Remove(ToolStrip2)
            ToolStrip2.Dispose()
            ToolStrip2 = Nothing
        End If
        '拡張子の除去
        If str.LastIndexOf("."c) > 0 Then
            ' The extension is cut at the last dot, e.g. "sub\a.txt" becomes "sub\a"; a name whose
            ' only dot is its first character keeps it.
            str = str.Substring(0, str.LastIndexOf("."c))
        End If
        Select Case mode
            Case "COMPILE"
                ToolStrip2 = New ToolStrip
                'ToolStrip2ButtonExec
                ToolStrip2ButtonExec = New ToolStripButton("◆コンパイル中◆" & str)
                ToolStrip2.Items.Add(ToolStrip2ButtonExec)
                ' The bar is docked right after ToolStrip1, 3 pixels to its right.
                ToolStripContainer1.TopToolStripPanel.Join _
                (ToolStrip2, ToolStrip1.Width + 3, 0)
                ToolStripContainer1.TopToolStripPanel.Controls.Add(ToolStrip2)
                ' Checked marks the busy state, so the stop handler returns here only after a
                ' compile has set the bar to READY.
                ToolStrip2ButtonExec.Checked = True
            Case "READY"
                ToolStrip2 = New ToolStrip
                'ToolStrip2ButtonExec
                ToolStrip2ButtonExec = New ToolStripButton(str & ":実行(&E)", Nothing, _
                                      New EventHandler(AddressOf ToolStripButtonExec_Click))
                ToolStrip2.Items.Add(ToolStrip2ButtonExec)
                'ToolStrip2ButtonStop
                ToolStrip2ButtonStop = New ToolStripButton("停止(&X)")
                ' In READY the stop button has no handler and is only a checked label; the run
                ' button carries ToolStripButtonExec_Click.
                ToolStrip2ButtonStop.Checked = True
                ToolStrip2.Items.Add(ToolStrip2ButtonStop)
                ToolStripContainer1.TopToolStripPanel.Join _
                (ToolStrip2, ToolStrip1.Width + 3, 0)
                ToolStripContainer1.TopToolStripPanel.Controls.Add(ToolStrip2)

                'ToolStrip3
                If ToolStrip3 Is Nothing Then
                    ' ToolStrip3 is created only when absent, so add-in items survive switching
                    ' between READY and EXECUTE.
                    ToolStrip3 = New ToolStrip
                    ToolStripContainer1.TopToolStripPanel.Join _
                    (ToolStrip3, ToolStrip1.Width + ToolStrip2.Width + 3, 0)
                End If

                ' Clearing Checked marks the add-in as idle, allowing the run handler to start it.
                ToolStrip2ButtonExec.Checked = False
            Case "EXECUTE"
                ToolStrip2 = New ToolStrip
                'ToolStrip2ButtonExec
                ToolStrip2ButtonExec = New ToolStripButton(str & ":実行(&E)")
                ' While running, the run button has no handler and stays checked; only the stop
                ' button is active.
                ToolStrip2ButtonExec.Checked = True
                ToolStrip2.Items.Add(ToolStrip2ButtonExec)
                'ToolStrip2ButtonStop
                ToolStrip2ButtonStop = New ToolStripButton("停止(&X)", Nothing, _
                                       New EventHandler(AddressOf ToolStripButtonStop_Click))
                ToolStrip2.Items.Add(ToolStrip2ButtonStop)
                ToolStripContainer1.TopToolStripPanel.Join _
                (ToolStrip2, ToolStrip1.Width + 3, 0)
                ToolStripContainer1.TopToolStripPanel.Controls.Add(ToolStrip2)
            Case "CLEAR", "ERROR"
                ' The add-in toolbar and all its items go away on CLEAR and ERROR, and ToolStrip3
                ' is set to Nothing, which the run handler checks.
                If ToolStrip3 IsNot Nothing Then
                    ToolStripContainer1.TopToolStripPanel.Controls.Remove(ToolStrip3)
                    ToolStrip3.Dispose()
                    ToolStrip3 = Nothing
                End If
        End Select
        ' Pumps pending messages so the new bar is painted before long work such as compilation
        ' starts.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Called from the compiled add-in through its delegate to put an item on ToolStrip3.
    ''' </summary>
    Private Shared Sub addInMenuAdd(ByVal tsItem As Object)
        addInMenuToolStripItemsAdd(tsItem)
    End Sub

    Private Shared Sub addInMenuAddOnce(ByVal tsItem As Object)
        Dim ts As Object
        For Each ts In Form1.ToolStrip3.Items
            ' Items are compared by ToString, which for tool strip items is their Text, so a
            ' second item with the same text is not added.
            If ts.ToString = tsItem.ToString Then
                Exit Sub
            End If
        Next
        addInMenuToolStripItemsAdd(tsItem)
    End Sub

    Private Shared Sub addInMenuToolStripItemsAdd(ByVal tsItem As Object)
        ' Only these exact types are accepted; a subclass or any other object, a ToolStripMenuItem
        ' included, is ignored without error.
        If tsItem.GetType.Equals(GetType(ToolStripButton)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripButton))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripLabel)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripLabel))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripSplitButton)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripSplitButton))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripDropDownButton)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripDropDownButton))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripSeparator)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripSeparator))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripComboBox)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripComboBox))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripTextBox)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripTextBox))
        ElseIf tsItem.GetType.Equals(GetType(ToolStripProgressBar)) Then
            Form1.ToolStrip3.Items.Add(CType(tsItem, ToolStripProgressBar))
        End If
    End Sub

    Private Shared Sub addInMenuRemove()
        ' Removes every add-in item from ToolStrip3 but keeps the strip itself.
        Form1.ToolStrip3.Items.Clear()
    End Sub

    ''' <summary>
    ''' These signatures must match the delegate types the compiled template's AddressOf___
    ''' properties accept, or SetValue in executeInitial fails.
    ''' </summary>
    Private Delegate Sub addInMenuAddDelegate(ByVal tsItem As Object)
    Private Delegate Sub addInMenuAddOnceDelegate(ByVal tsItem As Object)
    Private Delegate Sub addInMenuRemoveDelegate()
    Private Delegate Sub exitAddInDelegate()
    Private Delegate Sub stopFlagDelegate(ByVal bool As Boolean)

End Class
