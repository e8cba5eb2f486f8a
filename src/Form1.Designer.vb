<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTabDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTabNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTabPrev = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTabClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewBlank = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemProperty = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemShortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemPageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemStrPanel0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboIME = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemStrPanelTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemStrPanel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTimer0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTimerTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCapture0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCaptureTB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAddIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemURL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemDevelop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemUserAgent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSurvey = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHtml = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemInternetOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemUrlSelect = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ありませんToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAddInSelect = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ありませんToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(942, 441)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(942, 466)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(942, 441)
        Me.TabControl1.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripMenuItemUrlSelect, Me.ToolStripMenuItemAddInSelect})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(161, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemTab, Me.ToolStripMenuItemNewWindow, Me.ToolStripMenuItemNewBlank, Me.ToolStripMenuItemSaveAs, Me.ToolStripMenuItemProperty, Me.ToolStripMenuItemSend, Me.ToolStripSeparator6, Me.ToolStripMenuItemPageSetup, Me.ToolStripMenuItemPrintPreview, Me.ToolStripMenuItemPrint, Me.ToolStripSeparator5, Me.ToolStripMenuItemStrPanel0, Me.ToolStripMenuItemTimer0, Me.ToolStripMenuItemCapture0, Me.ToolStripMenuItemAddIn, Me.ToolStripMenuItemURL, Me.ToolStripMenuItemDevelop, Me.ToolStripMenuItemSetting, Me.ToolStripSeparator3, Me.ToolStripMenuItemInternetOption, Me.ToolStripMenuItemVersion, Me.ToolStripMenuItemExit})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripDropDownButton1.Text = "(&F)"
        Me.ToolStripDropDownButton1.ToolTipText = "ファイル"
        '
        'ToolStripMenuItemTab
        '
        Me.ToolStripMenuItemTab.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemNewTab, Me.ToolStripMenuItemTabDuplicate, Me.ToolStripMenuItemTabNext, Me.ToolStripMenuItemTabPrev, Me.ToolStripMenuItemTabClose})
        Me.ToolStripMenuItemTab.Name = "ToolStripMenuItemTab"
        Me.ToolStripMenuItemTab.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemTab.Text = "タブ操作(&T)"
        '
        'ToolStripMenuItemNewTab
        '
        Me.ToolStripMenuItemNewTab.Name = "ToolStripMenuItemNewTab"
        Me.ToolStripMenuItemNewTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemNewTab.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItemNewTab.Text = "新しいタブ(&T)"
        '
        'ToolStripMenuItemTabDuplicate
        '
        Me.ToolStripMenuItemTabDuplicate.Name = "ToolStripMenuItemTabDuplicate"
        Me.ToolStripMenuItemTabDuplicate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemTabDuplicate.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItemTabDuplicate.Text = "タブを複製(&B)"
        '
        'ToolStripMenuItemTabNext
        '
        Me.ToolStripMenuItemTabNext.Name = "ToolStripMenuItemTabNext"
        Me.ToolStripMenuItemTabNext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemTabNext.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItemTabNext.Text = "次のタブ"
        '
        'ToolStripMenuItemTabPrev
        '
        Me.ToolStripMenuItemTabPrev.Name = "ToolStripMenuItemTabPrev"
        Me.ToolStripMenuItemTabPrev.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemTabPrev.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItemTabPrev.Text = "前のタブ"
        '
        'ToolStripMenuItemTabClose
        '
        Me.ToolStripMenuItemTabClose.Name = "ToolStripMenuItemTabClose"
        Me.ToolStripMenuItemTabClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemTabClose.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItemTabClose.Text = "タブを閉じる(&C)"
        '
        'ToolStripMenuItemNewWindow
        '
        Me.ToolStripMenuItemNewWindow.Name = "ToolStripMenuItemNewWindow"
        Me.ToolStripMenuItemNewWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemNewWindow.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemNewWindow.Text = "新規ウインドウ(&N)"
        '
        'ToolStripMenuItemNewBlank
        '
        Me.ToolStripMenuItemNewBlank.Name = "ToolStripMenuItemNewBlank"
        Me.ToolStripMenuItemNewBlank.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemNewBlank.Text = "新規セッション(&I)"
        '
        'ToolStripMenuItemSaveAs
        '
        Me.ToolStripMenuItemSaveAs.Name = "ToolStripMenuItemSaveAs"
        Me.ToolStripMenuItemSaveAs.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemSaveAs.Text = "名前を付けて保存(&A)..."
        '
        'ToolStripMenuItemProperty
        '
        Me.ToolStripMenuItemProperty.Name = "ToolStripMenuItemProperty"
        Me.ToolStripMenuItemProperty.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemProperty.Text = "ページのプロパティ(&R)..."
        '
        'ToolStripMenuItemSend
        '
        Me.ToolStripMenuItemSend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemShortcut})
        Me.ToolStripMenuItemSend.Name = "ToolStripMenuItemSend"
        Me.ToolStripMenuItemSend.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemSend.Text = "送信(&E)"
        '
        'ToolStripMenuItemShortcut
        '
        Me.ToolStripMenuItemShortcut.Name = "ToolStripMenuItemShortcut"
        Me.ToolStripMenuItemShortcut.Size = New System.Drawing.Size(213, 22)
        Me.ToolStripMenuItemShortcut.Text = "ショートカットをデスクトップへ(&S)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(193, 6)
        '
        'ToolStripMenuItemPageSetup
        '
        Me.ToolStripMenuItemPageSetup.Name = "ToolStripMenuItemPageSetup"
        Me.ToolStripMenuItemPageSetup.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemPageSetup.Text = "ページ印刷設定(&U)..."
        '
        'ToolStripMenuItemPrintPreview
        '
        Me.ToolStripMenuItemPrintPreview.Name = "ToolStripMenuItemPrintPreview"
        Me.ToolStripMenuItemPrintPreview.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemPrintPreview.Text = "印刷プレビュー(&V)..."
        '
        'ToolStripMenuItemPrint
        '
        Me.ToolStripMenuItemPrint.Name = "ToolStripMenuItemPrint"
        Me.ToolStripMenuItemPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemPrint.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemPrint.Text = "印刷(&P)..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(193, 6)
        '
        'ToolStripMenuItemStrPanel0
        '
        Me.ToolStripMenuItemStrPanel0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboIME, Me.ToolStripSeparator4, Me.ToolStripMenuItemStrPanelTB, Me.ToolStripMenuItemStrPanel})
        Me.ToolStripMenuItemStrPanel0.Name = "ToolStripMenuItemStrPanel0"
        Me.ToolStripMenuItemStrPanel0.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemStrPanel0.Text = "文字入力(&S)"
        '
        'ToolStripComboIME
        '
        Me.ToolStripComboIME.Items.AddRange(New Object() {"常に日本語入力ON", "日本語入力操作なし"})
        Me.ToolStripComboIME.Name = "ToolStripComboIME"
        Me.ToolStripComboIME.Size = New System.Drawing.Size(150, 20)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'ToolStripMenuItemStrPanelTB
        '
        Me.ToolStripMenuItemStrPanelTB.Name = "ToolStripMenuItemStrPanelTB"
        Me.ToolStripMenuItemStrPanelTB.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItemStrPanelTB.Text = "文字入力(ツールバー版)(&T)"
        '
        'ToolStripMenuItemStrPanel
        '
        Me.ToolStripMenuItemStrPanel.Name = "ToolStripMenuItemStrPanel"
        Me.ToolStripMenuItemStrPanel.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItemStrPanel.Text = "文字入力(ウインドウ版)/設定(&W)"
        '
        'ToolStripMenuItemTimer0
        '
        Me.ToolStripMenuItemTimer0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemTimerTB, Me.ToolStripMenuItemTimer})
        Me.ToolStripMenuItemTimer0.Name = "ToolStripMenuItemTimer0"
        Me.ToolStripMenuItemTimer0.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemTimer0.Text = "タイマー(&M)"
        '
        'ToolStripMenuItemTimerTB
        '
        Me.ToolStripMenuItemTimerTB.Name = "ToolStripMenuItemTimerTB"
        Me.ToolStripMenuItemTimerTB.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemTimerTB.Text = "タイマー(ツールバー版)(&T)"
        '
        'ToolStripMenuItemTimer
        '
        Me.ToolStripMenuItemTimer.Name = "ToolStripMenuItemTimer"
        Me.ToolStripMenuItemTimer.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemTimer.Text = "タイマー(ウインドウ版)(&W)"
        '
        'ToolStripMenuItemCapture0
        '
        Me.ToolStripMenuItemCapture0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCaptureTB})
        Me.ToolStripMenuItemCapture0.Name = "ToolStripMenuItemCapture0"
        Me.ToolStripMenuItemCapture0.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemCapture0.Text = "ブラウザ内キャプチャ(&C)"
        '
        'ToolStripMenuItemCaptureTB
        '
        Me.ToolStripMenuItemCaptureTB.Name = "ToolStripMenuItemCaptureTB"
        Me.ToolStripMenuItemCaptureTB.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItemCaptureTB.Text = "ブラウザ内キャプチャ(ツールバー版)(&T)"
        '
        'ToolStripMenuItemAddIn
        '
        Me.ToolStripMenuItemAddIn.Name = "ToolStripMenuItemAddIn"
        Me.ToolStripMenuItemAddIn.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemAddIn.Text = "アドインプログラム編集(&F)..."
        '
        'ToolStripMenuItemURL
        '
        Me.ToolStripMenuItemURL.Name = "ToolStripMenuItemURL"
        Me.ToolStripMenuItemURL.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemURL.Text = "URL編集(&L)..."
        '
        'ToolStripMenuItemDevelop
        '
        Me.ToolStripMenuItemDevelop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemUserAgent, Me.ToolStripMenuItemSurvey, Me.ToolStripMenuItemConvert, Me.ToolStripMenuItemHtml})
        Me.ToolStripMenuItemDevelop.Name = "ToolStripMenuItemDevelop"
        Me.ToolStripMenuItemDevelop.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemDevelop.Text = "開発(&D)"
        '
        'ToolStripMenuItemUserAgent
        '
        Me.ToolStripMenuItemUserAgent.Name = "ToolStripMenuItemUserAgent"
        Me.ToolStripMenuItemUserAgent.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItemUserAgent.Text = "ユーザーエージェント設定(&U)"
        '
        'ToolStripMenuItemSurvey
        '
        Me.ToolStripMenuItemSurvey.Name = "ToolStripMenuItemSurvey"
        Me.ToolStripMenuItemSurvey.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItemSurvey.Text = "色と位置測定(&M)"
        '
        'ToolStripMenuItemConvert
        '
        Me.ToolStripMenuItemConvert.Name = "ToolStripMenuItemConvert"
        Me.ToolStripMenuItemConvert.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItemConvert.Text = "画像を数値に変換(&C)"
        '
        'ToolStripMenuItemHtml
        '
        Me.ToolStripMenuItemHtml.Name = "ToolStripMenuItemHtml"
        Me.ToolStripMenuItemHtml.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItemHtml.Text = "WebBrowserコード作成支援(&H)"
        '
        'ToolStripMenuItemSetting
        '
        Me.ToolStripMenuItemSetting.Name = "ToolStripMenuItemSetting"
        Me.ToolStripMenuItemSetting.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemSetting.Text = "設定(&G)..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(193, 6)
        '
        'ToolStripMenuItemInternetOption
        '
        Me.ToolStripMenuItemInternetOption.Name = "ToolStripMenuItemInternetOption"
        Me.ToolStripMenuItemInternetOption.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemInternetOption.Text = "インターネットオプション(&O)"
        '
        'ToolStripMenuItemVersion
        '
        Me.ToolStripMenuItemVersion.Name = "ToolStripMenuItemVersion"
        Me.ToolStripMenuItemVersion.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemVersion.Text = "バージョン情報(&Y)..."
        '
        'ToolStripMenuItemExit
        '
        Me.ToolStripMenuItemExit.Name = "ToolStripMenuItemExit"
        Me.ToolStripMenuItemExit.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemExit.Text = "終了(&X)"
        '
        'ToolStripMenuItemUrlSelect
        '
        Me.ToolStripMenuItemUrlSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ありませんToolStripMenuItem2})
        Me.ToolStripMenuItemUrlSelect.Image = CType(resources.GetObject("ToolStripMenuItemUrlSelect.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemUrlSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemUrlSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItemUrlSelect.Name = "ToolStripMenuItemUrlSelect"
        Me.ToolStripMenuItemUrlSelect.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripMenuItemUrlSelect.Text = "(&U)"
        Me.ToolStripMenuItemUrlSelect.ToolTipText = "URL選択"
        '
        'ありませんToolStripMenuItem2
        '
        Me.ありませんToolStripMenuItem2.Name = "ありませんToolStripMenuItem2"
        Me.ありませんToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ありませんToolStripMenuItem2.Text = "(ありません)"
        '
        'ToolStripMenuItemAddInSelect
        '
        Me.ToolStripMenuItemAddInSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ありませんToolStripMenuItem})
        Me.ToolStripMenuItemAddInSelect.Image = CType(resources.GetObject("ToolStripMenuItemAddInSelect.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemAddInSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemAddInSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItemAddInSelect.Name = "ToolStripMenuItemAddInSelect"
        Me.ToolStripMenuItemAddInSelect.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripMenuItemAddInSelect.Text = "(&A)"
        Me.ToolStripMenuItemAddInSelect.ToolTipText = "アドインプログラム"
        '
        'ありませんToolStripMenuItem
        '
        Me.ありませんToolStripMenuItem.Name = "ありませんToolStripMenuItem"
        Me.ありませんToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ありませんToolStripMenuItem.Text = "(ありません)"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 466)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "CYTOLOGY2"
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemAddIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemURL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemUrlSelect As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ありませんToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAddInSelect As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemStrPanel0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemTimer0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTimerTB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemStrPanelTB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemStrPanel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripComboIME As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ありませんToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDevelop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSurvey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHtml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemUserAgent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemPageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemProperty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewBlank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTabDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTabNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTabPrev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTabClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemInternetOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemShortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCapture0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCaptureTB As System.Windows.Forms.ToolStripMenuItem

End Class
