' Adds a capture toolbar to the top panel of a ToolStripContainer and lets the user frame a region
' of the screen with a sizable window whose white client area is see-through. Four half-opaque
' black borderless forms dim the rest of the area that ClientHwnd describes. formWhite_Resize
' rebuilds those four bands from the frame's bounds and stays hooked to the frame's Resize and to
' Form1's Move and Resize while the guide is shown. Capturing copies the pixels inside the frame's
' border into capBmp, which the save buttons write out as PNG or BMP and the info dialog displays.
' A shared flag blocks a second toolbar until the user confirms exit, which disposes the forms and
' clears the flag.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class C_captureTB

    ''' <summary>
    ''' Shared by all instances: the first constructor sets it and only a confirmed exit clears it,
    ''' so an object constructed in between returns at once and keeps every field Nothing.
    ''' </summary>
    Private Shared oneOnlyFlag As Boolean = False

    Private ToolStripContainer1 As ToolStripContainer
    Private ToolStripCapture As ToolStrip
    Private tsButtonShow As ToolStripButton
    Private tsButtonHide As ToolStripButton
    Private tsButtonInfo As ToolStripButton
    Private tsButtonCapture As ToolStripButton
    Private tsButtonSavePng As ToolStripButton
    Private tsButtonSaveBmp As ToolStripButton
    Private tsButtonExit As ToolStripButton
    ''' <summary>
    ''' Four bands ordered top, left, right, bottom, as laid out by formWhite_Resize.
    ''' </summary>
    Private formBlack(3) As Form
    Private formWhite As Form
    ''' <summary>
    ''' Thickness of one side of formWhite's frame, used to convert between its outer bounds and the
    ''' interior that is captured.
    ''' </summary>
    Private borderSizeW As Integer
    Private capBmp As Bitmap
    Private chw As ClientHwnd

    ' 情報ダイアログ
    Private formInfo As Form
    Private formInfoPictureBox As PictureBox

    ''' <summary>
    ''' Builds the toolbar, wires the handlers, and creates the guide forms hidden; nothing is shown
    ''' until the Show or Capture button is clicked.
    ''' </summary>
    Friend Sub New(ToolStripC As ToolStripContainer)
        If oneOnlyFlag Then
            Exit Sub
        Else
            oneOnlyFlag = True
        End If

        ' ToolStripを追加する
        ToolStripContainer1 = ToolStripC
        ToolStripCapture = New ToolStrip

        ' ボタン(表示)を追加する
        tsButtonShow = New ToolStripButton("", New Bitmap(Me.GetType(), "showguide.png"))
        tsButtonShow.ToolTipText = "キャプチャー範囲ガイドを表示します"
        ToolStripCapture.Items.Add(tsButtonShow)

        ' ボタン(消去)を追加する
        tsButtonHide = New ToolStripButton("", New Bitmap(Me.GetType(), "hideguide.png"))
        tsButtonHide.ToolTipText = "キャプチャー範囲ガイドを消去します"
        ToolStripCapture.Items.Add(tsButtonHide)

        ' 情報表示ボタン
        tsButtonInfo = New ToolStripButton("", New Bitmap(Me.GetType(), "info.png"))
        tsButtonInfo.ToolTipText = "情報を表示します"
        ToolStripCapture.Items.Add(tsButtonInfo)

        ' ボタン(キャプチャー)を追加する
        tsButtonCapture = New ToolStripButton("", New Bitmap(Me.GetType(), "photo.png"))
        tsButtonCapture.ToolTipText = "範囲内をキャプチャーします"
        ToolStripCapture.Items.Add(tsButtonCapture)

        ' ボタン(PNG保存)を追加する
        tsButtonSavePng = New ToolStripButton("", New Bitmap(Me.GetType(), "savepng.png"))
        tsButtonSavePng.ToolTipText = "PNG形式で保存します"
        ToolStripCapture.Items.Add(tsButtonSavePng)

        ' ボタン(BMP保存)を追加する
        tsButtonSaveBmp = New ToolStripButton("", New Bitmap(Me.GetType(), "savebmp.png"))
        tsButtonSaveBmp.ToolTipText = "BMP形式で保存します"
        ToolStripCapture.Items.Add(tsButtonSaveBmp)

        ' ボタン(×)を追加する
        tsButtonExit = New ToolStripButton("×")
        tsButtonExit.ToolTipText = "ブラウザ内キャプチャメニューを閉じます"
        ToolStripCapture.Items.Add(tsButtonExit)

        ' もとのToolStripContainerに追加する
        ToolStripContainer1.TopToolStripPanel.Join(ToolStripCapture, getToolStripLocation(), 0)

        ' イベントの設定
        AddHandler tsButtonShow.Click, AddressOf tsButtonShow_Click
        AddHandler tsButtonHide.Click, AddressOf tsButtonhide_Click
        AddHandler tsButtonInfo.Click, AddressOf tsButtonInfo_Click
        AddHandler tsButtonCapture.Click, AddressOf tsButtonCapture_Click
        AddHandler tsButtonSavePng.Click, AddressOf tsButtonSavePng_Click
        AddHandler tsButtonSaveBmp.Click, AddressOf tsButtonSaveBmp_Click
        AddHandler tsButtonExit.Click, AddressOf tsButtonExit_Click

        ' クライントエリアハンドルの作成
        chw = New ClientHwnd

        ' キャプチャー範囲を示す黒い4のフォームを表示
        For i As Integer = 0 To 3
            formBlack(i) = New Form
            formBlack(i).ShowInTaskbar = False
            formBlack(i).ControlBox = False
            formBlack(i).FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            formBlack(i).BackColor = Color.Black
            formBlack(i).Opacity = 0.5
            formBlack(i).TopMost = True
        Next i
        ' キャプチャー範囲を示す白い四角形(画像イメージサイズもここで定義)のフォームを表示し名
        formWhite = New Form
        ' Measured on the default form, whose border is also sizable; for example, an outer width
        ' of 300 and a client width of 284 give 8.
        borderSizeW = (formWhite.Width - formWhite.ClientSize.Width) / 2
        formWhite.ShowInTaskbar = False
        formWhite.ControlBox = False
        formWhite.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        formWhite.BackColor = Color.White
        ' The key color equals the back color, so the client area is drawn transparent and only
        ' the frame stays visible over the content underneath.
        formWhite.TransparencyKey = Color.White
        formWhite.MinimumSize = New Size(30, 30)
        formWhite.Show()
        ' キャプチャー範囲を設定する
        formWhite.Width = CInt(chw.RightClient / 3) + borderSizeW + borderSizeW
        formWhite.Height = CInt(chw.BottomClient / 3) + borderSizeW + borderSizeW
        formWhite.Left = chw.Left + CInt(chw.RightClient / 3) - borderSizeW
        formWhite.Top = chw.Top + CInt(chw.BottomClient / 3) - borderSizeW
        formWhite.TopMost = True
        ' The frame stays hidden until tsButtonShow_Click; the sizes set above become the first
        ' guide.
        formWhite.Hide()


    End Sub
    'タブ位置を取得する
    Private Function getToolStripLocation() As Integer
        ' Form1上のToolStrip1はデフォルトのToolStrip
        Dim width As Integer = Form1.ToolStrip1.Width()
        ' Form1上のToolStrip2はNavigationGroup
        If Form1.ToolStrip2 IsNot Nothing Then
            width += Form1.ToolStrip2.Width()
        End If
        ' Form1上のToolStrip3はCaptureGroup
        If Form1.ToolStrip3 IsNot Nothing Then
            width += Form1.ToolStrip3.Width()
        End If
        ' The offset is the summed widths of ToolStrip1 and of ToolStrip2 and ToolStrip3 when they
        ' exist, plus 3; for example, widths 200 and 150 give 353.
        Return width + 3
    End Function

    ''' <summary>
    ''' Hides the info dialog and the guides before asking; only a Yes answer tears everything down,
    ''' and No leaves the toolbar ready to show the guides again.
    ''' </summary>
    Private Sub tsButtonExit_Click()
        ' 情報ダイアログが表示されていれば隠す
        formInfoHide()
        ' キャプチャー枠が表示されていれば隠す
        tsButtonHide_Click()
        ' 確認
        Dim result As DialogResult = MessageBox.Show(Form1, "ブラウザ内キャプチャメニューを閉じますか?", Form1.APPNAME, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' The default button is No, so pressing Enter keeps the toolbar.
        If result = Windows.Forms.DialogResult.Yes Then
            ' すでに作成された黒い範囲外の枠のフォームがあればそれを削除する
            For i As Integer = 0 To 3
                If formBlack(i) IsNot Nothing Then
                    formBlack(i).Dispose()
                End If
            Next
            ' すでに作成された白い範囲枠のフォームがあればそれを削除する
            If formWhite IsNot Nothing Then
                formWhite.Dispose()
            End If
            If formInfoPictureBox IsNot Nothing Then
                formInfoPictureBox.Dispose()
            End If
            If formInfo IsNot Nothing Then
                formInfo.Dispose()
            End If
            ' イベントハンドラの削除
            RemoveHandler tsButtonShow.Click, AddressOf tsButtonShow_Click
            RemoveHandler tsButtonHide.Click, AddressOf tsButtonhide_Click
            RemoveHandler tsButtonInfo.Click, AddressOf tsButtonInfo_Click
            RemoveHandler tsButtonCapture.Click, AddressOf tsButtonCapture_Click
            RemoveHandler tsButtonSavePng.Click, AddressOf tsButtonSavePng_Click
            RemoveHandler tsButtonSaveBmp.Click, AddressOf tsButtonSaveBmp_Click
            RemoveHandler tsButtonExit.Click, AddressOf tsButtonExit_Click
            ' もとのToolStripContainerから削除する
            ToolStripContainer1.TopToolStripPanel.Controls.Remove(ToolStripCapture)
            ' メモリから削除
            ToolStripCapture.Dispose()
            ' 終了
            oneOnlyFlag = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the five guide forms and lays them out once right away, so they are correct before any
    ''' resize or move event arrives.
    ''' </summary>
    Private Sub tsButtonShow_Click()
        ' キャプチャー範囲を示す黒い4のフォームを表示
        For i As Integer = 0 To 3
            formBlack(i).Show()
        Next i
        ' キャプチャー範囲を示す白い四角形(画像イメージサイズもここで定義)のフォームを表示し名
        formWhite.Show()
        ' 初期値セット
        formWhite_Resize()
        ' Each handler is removed before it is added so that repeated clicks (Capture and both
        ' save buttons also call this method) never attach it twice; removing a handler that is
        ' not attached does nothing.
        RemoveHandler formWhite.Resize, AddressOf formWhite_Resize
        RemoveHandler Form1.Move, AddressOf formWhite_Resize
        RemoveHandler Form1.Resize, AddressOf formWhite_Resize
        AddHandler formWhite.Resize, AddressOf formWhite_Resize
        AddHandler Form1.Move, AddressOf formWhite_Resize
        AddHandler Form1.Resize, AddressOf formWhite_Resize
    End Sub
    ''' <summary>
    ''' The optional parameters let this run as a Resize or Move handler and also as a plain call.
    ''' </summary>
    Private Sub formWhite_Resize(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing)
        ' 各フォームの大きさを変える(ちらつき防止のためにlayoutを変える)
        For i As Integer = 0 To 3
            formBlack(i).SuspendLayout()
        Next
        ' Top band: the full client width, from the client top down to the frame's outer top; for
        ' example, chw.Top 100 and formWhite.Top 250 give a band 150 high at y 100, and a frame
        ' above the client top gives height 0 and hides the band.
        formBlack(0).Width = chw.RightClient
        formBlack(0).Height = Math.Max(chw.Top, formWhite.Top) - chw.Top
        formBlack(0).Left = chw.Left
        formBlack(0).Top = chw.Top
        If formWhite.Top < chw.Top Then
            formBlack(0).Visible = False
        Else
            formBlack(0).Visible = True
        End If

        ' Left band: from the client's left edge to the frame's outer left edge, never wider than
        ' the client area.
        formBlack(1).Width = Math.Min(chw.RightClient, formWhite.Left - chw.Left) ' クライントエリアの幅を超えない 左ガイド枠と上ガイドの下端が重なる場合
        ' Height is the frame height clipped to the client area: for example, formWhite.Top 50,
        ' Height 200, chw.Top 100 and chw.Bottom 800 give min(200, 150, 750) = 150, placed at y
        ' 100 by the next lines.
        formBlack(1).Height = Math.Min(Math.Min(formWhite.Height, formWhite.Bottom - chw.Top), chw.Bottom - formWhite.Top)
        formBlack(1).Left = chw.Left
        formBlack(1).Top = Math.Max(chw.Top, formWhite.Top)
        If formWhite.Left < chw.Left Then
            formBlack(1).Visible = False
        Else
            formBlack(1).Visible = True
        End If

        ' Right band: from the frame's outer right edge to chw.Right, with the same clipped height
        ' and top as the left band.
        formBlack(2).Width = Math.Min(chw.RightClient, chw.Right - formWhite.Right)
        formBlack(2).Height = Math.Min(Math.Min(formWhite.Height, formWhite.Bottom - chw.Top), chw.Bottom - formWhite.Top)
        formBlack(2).Left = Math.Max(chw.Left, formWhite.Right)
        formBlack(2).Top = Math.Max(chw.Top, formWhite.Top)
        If formWhite.Right > chw.Right Then
            formBlack(2).Visible = False
        Else
            formBlack(2).Visible = True
        End If

        ' Bottom band: from the frame's outer bottom (or the client top, if lower) down to
        ' chw.Bottom; its height is 0 when the frame reaches past the client bottom.
        formBlack(3).Width = chw.RightClient
        formBlack(3).Height = chw.Bottom - Math.Min(chw.Bottom, formWhite.Bottom)
        formBlack(3).Left = chw.Left
        formBlack(3).Top = Math.Max(chw.Top, formWhite.Bottom)
        If formWhite.Bottom > chw.Bottom Then
            formBlack(3).Visible = False
        Else
            formBlack(3).Visible = True
        End If

        For i As Integer = 0 To 3
            formBlack(i).ResumeLayout()
        Next
        ' キャプチャー範囲表示ダイアログに範囲を表示する
        If formInfo IsNot Nothing Then
            ' The title shows the interior size, the same width and height that
            ' tsButtonCapture_Click gives the bitmap.
            formInfo.Text = (formWhite.Width - borderSizeW - borderSizeW).ToString & " × " & (formWhite.Height - borderSizeW - borderSizeW).ToString
        End If

    End Sub

    ''' <summary>
    ''' Hides the guides and detaches the layout handlers, so moving or resizing Form1 no longer
    ''' relays out hidden bands until tsButtonShow_Click reattaches them.
    ''' </summary>
    Private Sub tsButtonHide_Click()
        For i As Integer = 0 To 3
            If formBlack(i) IsNot Nothing Then
                formBlack(i).Hide()
            End If
        Next
        RemoveHandler formWhite.Resize, AddressOf formWhite_Resize
        If formWhite IsNot Nothing Then
            formWhite.Hide()
        End If
        RemoveHandler Form1.Move, AddressOf formWhite_Resize
        RemoveHandler Form1.Resize, AddressOf formWhite_Resize

    End Sub

    ''' <summary>
    ''' A dialog that exists but was hidden by formInfoHide is shown again as it is; only after it
    ''' has been closed and set to Nothing is a new one built.
    ''' </summary>
    Private Sub tsButtonInfo_Click()
        If formInfo IsNot Nothing Then
            formInfo.Show()
            formInfo.TopMost = True
        Else
            ' ない場合は作る
            formInfo = New Form
            ' The new dialog fills with a PictureBox that centers the latest capture as its
            ' background image.
            formInfo.ShowInTaskbar = False
            formInfo.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
            formInfo.ShowIcon = False
            formInfoPictureBox = New PictureBox
            formInfo.Controls.Add(formInfoPictureBox)
            formInfoPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
            formInfoPictureBox.BackgroundImageLayout = ImageLayout.Center
            formInfo.Show()
            formInfo.TopMost = True
            formInfo.Text = (formWhite.Width - borderSizeW - borderSizeW).ToString & " × " & (formWhite.Height - borderSizeW - borderSizeW).ToString
            If capBmp IsNot Nothing Then
                formInfoPictureBox.BackgroundImage = capBmp
            End If
            ' Closing the dialog disposes it through formInfo_FormClosed, so the next Info click
            ' builds a fresh one.
            AddHandler formInfo.FormClosed, AddressOf formInfo_FormClosed
        End If
    End Sub
    ' ウィンドウを閉じる時に添付された画像イメージを消す
    Private Sub formInfo_FormClosed()
        ' After the handler is detached, both controls are disposed and the field is cleared,
        ' which is what sends tsButtonInfo_Click down its build branch.
        RemoveHandler formInfo.FormClosed, AddressOf formInfo_FormClosed
        formInfoPictureBox.Dispose()
        formInfo.Dispose()
        formInfo = Nothing

    End Sub

    ''' <summary>
    ''' Hides the dialog rather than closing it, so it and its image survive for a later Show.
    ''' </summary>
    Private Sub formInfoHide()
        If formInfo IsNot Nothing Then
            formInfo.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Shows the guides, makes the black bands fully transparent, copies the frame's interior from
    ''' the screen into a new capBmp, waits about 200 ms while still handling messages, then
    ''' restores the bands' opacity.
    ''' </summary>
    Private Sub tsButtonCapture_Click()
        ' キャプチャー範囲を表示する(この場合は表示されていることになる)
        tsButtonShow_Click()
        ' キャプチャー範囲の大きさに該当する場所をスクリーンコピーしてeBMPBを形成する

        ' 黒フォームの透過性を0にしてホワイトフォームだけを残す
        For i As Integer = 0 To 3
            ' DoEvents comes next so the opacity change is drawn before the screen is copied.
            formBlack(i).Opacity = 0.0
        Next
        ' フォームの移動が反映されるよういベントループを動かす
        Application.DoEvents()
        ' ビットマップの大きさの設定
        Dim capWidth As Integer = formWhite.Width - borderSizeW - borderSizeW
        Dim capHeight As Integer = formWhite.Height - borderSizeW - borderSizeW
        Dim capLeft As Integer = formWhite.Left + borderSizeW
        Dim capTop As Integer = formWhite.top + borderSizeW

        ' 形式は32bpp
        Dim lastBmp As Bitmap = capBmp
        ' The previous bitmap is kept until the picture box points at the new one, so the dialog
        ' never shows a disposed image.
        capBmp = New Bitmap(capWidth, capHeight, Imaging.PixelFormat.Format32bppArgb)
        ' ビットマップの作成
        Using gr As Graphics = Graphics.FromImage(capBmp)
            ' スクリーンをコピーする
            gr.CopyFromScreen(capLeft, capTop, 0, 0, New Size(capWidth, capHeight), CopyPixelOperation.SourceCopy)
        End Using

        ' 0.2秒停止
        stopwatchDoevent(200)
        ' 情報フォームにビットマップを張り付ける
        If formInfo IsNot Nothing Then
            formInfoPictureBox.BackgroundImage = capBmp
        End If
        ' The earlier capture is shown nowhere now, so it is freed.
        If lastBmp IsNot Nothing Then lastBmp.Dispose()

        ' 黒フォームの透過性を元に戻す
        For i As Integer = 0 To 3
            formBlack(i).Opacity = 0.5
        Next

    End Sub

    ''' <summary>
    ''' Hides the dialog and guides, saves the capture as PNG, then shows the guides again (and the
    ''' dialog if it was visible), whether or not a file was written; with no capture yet it reports
    ''' an error and leaves both hidden.
    ''' </summary>
    Private Sub tsButtonSavePng_Click()
        ' 情報ダイアログが表示されていたらそれを消す
        Dim infoVisible As Boolean = False
        If formInfo IsNot Nothing Then
            infoVisible = formInfo.Visible
        End If
        formInfoHide()
        ' キャプチャー枠が表示されていれば隠す
        tsButtonHide_Click()
        ' キャプチャー済ビットマップがない場合(無効)
        If capBmp Is Nothing Then
            MessageBox.Show(Form1, "まだキャプチャーされていません", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' ファイルダイヤログ
            Using fileDialogPng As New SaveFileDialog
            fileDialogPng.Filter = "PNGファイル(*.png)|*.png|すべてのファイル(*.*)|*.*"
            If fileDialogPng.ShowDialog = DialogResult.OK Then
                Dim ext As String = ""
                ' Any dot after the first character counts, and the extension is taken from the
                ' last dot, lowercased: "Shot.PNG" is kept as is, while "a.jpg" becomes
                ' "a.jpg.png" and "C:\d.v2\img" becomes "C:\d.v2\img.png".
                If fileDialogPng.FileName.IndexOf("."c) > 0 Then
                    ext = fileDialogPng.FileName.Substring(fileDialogPng.FileName.LastIndexOf("."c)).ToLower()
                End If
                Dim pngFileName As String
                If ext = ".png" Then
                    pngFileName = fileDialogPng.FileName
                Else
                    pngFileName = fileDialogPng.FileName + ".png"
                End If
                capBmp.Save(pngFileName, Imaging.ImageFormat.Png)
                MessageBox.Show(Form1, pngFileName + " で保存しました", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            End Using
            ' キャプチャー枠の表示
            tsButtonShow_Click()

            ' The dialog comes back only if it was visible before the save started.
            If infoVisible Then
                ' 情報ダイアログの表示
                tsButtonInfo_Click()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as tsButtonSavePng_Click, but the file is written as BMP and ".bmp" is the
    ''' extension checked and appended.
    ''' </summary>
    Private Sub tsButtonSaveBmp_Click()
        ' 情報ダイアログが表示されていたらそれを消す
        Dim infoVisible As Boolean = False
        If formInfo IsNot Nothing Then
            infoVisible = formInfo.Visible
        End If
        formInfoHide()
        ' キャプチャー枠が表示されていれば隠す
        tsButtonHide_Click()
        ' キャプチャー済ビットマップがない場合(無効)
        If capBmp Is Nothing Then
            MessageBox.Show(Form1, "まだキャプチャーされていません", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' ファイルダイヤログ
            Using fileDialogBmp As New SaveFileDialog
            fileDialogBmp.Filter = "BMPファイル(*.bmp)|*.bmp|すべてのファイル(*.*)|*.*"
            If fileDialogBmp.ShowDialog = DialogResult.OK Then
                Dim ext As String = ""
                If fileDialogBmp.FileName.IndexOf("."c) > 0 Then
                    ext = fileDialogBmp.FileName.Substring(fileDialogBmp.FileName.LastIndexOf("."c)).ToLower()
                End If
                Dim bmpFileName As String
                If ext = ".bmp" Then
                    bmpFileName = fileDialogBmp.FileName
                Else
                    bmpFileName = fileDialogBmp.FileName + ".bmp"
                End If
                capBmp.Save(bmpFileName, Imaging.ImageFormat.Bmp)
                MessageBox.Show(Form1, bmpFileName + " で保存しました", Form1.APPNAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            End Using
            ' キャプチャー枠の表示
            tsButtonShow_Click()

            If infoVisible Then
                ' 情報ダイアログの表示
                tsButtonInfo_Click()
            End If
        End If

    End Sub


    ' プログラムを停止し，Doevents する関数
    ' num : 停止する時間(ミリ秒)
    Private Sub stopwatchDoevent(num As Integer)
        ' Start and Stop add to one running total, so only the time spent inside the DoEvents and
        ' Sleep passes is counted; for 200 that is about twenty 10 ms passes.
        Dim stopwatch1 As Stopwatch = New Stopwatch()
        While True
            ' 計測を開始する
            stopwatch1.Start()

            ' Doevent する
            Application.DoEvents()

            ' 指定されたスレッドの現在のスレッドを一時停止させる.
            Threading.Thread.Sleep(10)

            '計測を止める
            stopwatch1.Stop()

            ' 経過時間を検査する
            If stopwatch1.ElapsedMilliseconds > num Then
                ' The test is strictly greater, so the wait always runs past num milliseconds;
                ' with num 0 it still makes one pass.
                Exit While
            End If

        End While
        stopwatch1 = Nothing
    End Sub


End Class
