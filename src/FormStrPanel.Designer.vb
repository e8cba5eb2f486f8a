<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStrPanel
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStrPanel))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageButton = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabPageButtonSet = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageSetting = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextButtonsizeH = New System.Windows.Forms.TextBox()
        Me.TextButtonsizeW = New System.Windows.Forms.TextBox()
        Me.CheckButtonsize = New System.Windows.Forms.CheckBox()
        Me.CheckTopmost = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckAddEnter = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextOffsetY = New System.Windows.Forms.TextBox()
        Me.TextOffsetX = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioBR = New System.Windows.Forms.RadioButton()
        Me.RadioMR = New System.Windows.Forms.RadioButton()
        Me.RadioTR = New System.Windows.Forms.RadioButton()
        Me.RadioBM = New System.Windows.Forms.RadioButton()
        Me.RadioMM = New System.Windows.Forms.RadioButton()
        Me.RadioTM = New System.Windows.Forms.RadioButton()
        Me.RadioBL = New System.Windows.Forms.RadioButton()
        Me.RadioML = New System.Windows.Forms.RadioButton()
        Me.RadioTL = New System.Windows.Forms.RadioButton()
        Me.CheckDirection = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPageButton.SuspendLayout()
        Me.TabPageButtonSet.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSetting.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageButton)
        Me.TabControl1.Controls.Add(Me.TabPageButtonSet)
        Me.TabControl1.Controls.Add(Me.TabPageSetting)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(662, 221)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageButton
        '
        Me.TabPageButton.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPageButton.Location = New System.Drawing.Point(4, 21)
        Me.TabPageButton.Name = "TabPageButton"
        Me.TabPageButton.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageButton.Size = New System.Drawing.Size(654, 196)
        Me.TabPageButton.TabIndex = 0
        Me.TabPageButton.Text = "入力ボタン"
        Me.TabPageButton.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(648, 190)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'TabPageButtonSet
        '
        Me.TabPageButtonSet.Controls.Add(Me.DataGridView1)
        Me.TabPageButtonSet.Location = New System.Drawing.Point(4, 21)
        Me.TabPageButtonSet.Name = "TabPageButtonSet"
        Me.TabPageButtonSet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageButtonSet.Size = New System.Drawing.Size(654, 196)
        Me.TabPageButtonSet.TabIndex = 1
        Me.TabPageButtonSet.Text = "ボタン設定"
        Me.TabPageButtonSet.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnName, Me.ColumnText})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(648, 190)
        Me.DataGridView1.TabIndex = 0
        '
        'ColumnName
        '
        Me.ColumnName.HeaderText = "ボタン名"
        Me.ColumnName.Name = "ColumnName"
        '
        'ColumnText
        '
        Me.ColumnText.HeaderText = "入力テキスト"
        Me.ColumnText.Name = "ColumnText"
        '
        'TabPageSetting
        '
        Me.TabPageSetting.Controls.Add(Me.Label2)
        Me.TabPageSetting.Controls.Add(Me.Label1)
        Me.TabPageSetting.Controls.Add(Me.TextButtonsizeH)
        Me.TabPageSetting.Controls.Add(Me.TextButtonsizeW)
        Me.TabPageSetting.Controls.Add(Me.CheckButtonsize)
        Me.TabPageSetting.Controls.Add(Me.CheckTopmost)
        Me.TabPageSetting.Controls.Add(Me.Label7)
        Me.TabPageSetting.Controls.Add(Me.Label9)
        Me.TabPageSetting.Controls.Add(Me.Label10)
        Me.TabPageSetting.Controls.Add(Me.Label8)
        Me.TabPageSetting.Controls.Add(Me.CheckAddEnter)
        Me.TabPageSetting.Controls.Add(Me.Label6)
        Me.TabPageSetting.Controls.Add(Me.Label5)
        Me.TabPageSetting.Controls.Add(Me.TextOffsetY)
        Me.TabPageSetting.Controls.Add(Me.TextOffsetX)
        Me.TabPageSetting.Controls.Add(Me.Label4)
        Me.TabPageSetting.Controls.Add(Me.Panel1)
        Me.TabPageSetting.Controls.Add(Me.CheckDirection)
        Me.TabPageSetting.Location = New System.Drawing.Point(4, 21)
        Me.TabPageSetting.Name = "TabPageSetting"
        Me.TabPageSetting.Size = New System.Drawing.Size(654, 196)
        Me.TabPageSetting.TabIndex = 2
        Me.TabPageSetting.Text = "動作設定"
        Me.TabPageSetting.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(207, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "H"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(151, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "W"
        '
        'TextButtonsizeH
        '
        Me.TextButtonsizeH.Location = New System.Drawing.Point(220, 59)
        Me.TextButtonsizeH.Name = "TextButtonsizeH"
        Me.TextButtonsizeH.Size = New System.Drawing.Size(38, 19)
        Me.TextButtonsizeH.TabIndex = 15
        Me.TextButtonsizeH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextButtonsizeW
        '
        Me.TextButtonsizeW.Location = New System.Drawing.Point(166, 59)
        Me.TextButtonsizeW.Name = "TextButtonsizeW"
        Me.TextButtonsizeW.Size = New System.Drawing.Size(38, 19)
        Me.TextButtonsizeW.TabIndex = 14
        Me.TextButtonsizeW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckButtonsize
        '
        Me.CheckButtonsize.AutoSize = True
        Me.CheckButtonsize.Location = New System.Drawing.Point(11, 62)
        Me.CheckButtonsize.Name = "CheckButtonsize"
        Me.CheckButtonsize.Size = New System.Drawing.Size(138, 16)
        Me.CheckButtonsize.TabIndex = 13
        Me.CheckButtonsize.Text = "ボタンサイズ 自動/固定"
        Me.CheckButtonsize.UseVisualStyleBackColor = True
        '
        'CheckTopmost
        '
        Me.CheckTopmost.AutoSize = True
        Me.CheckTopmost.Location = New System.Drawing.Point(11, 44)
        Me.CheckTopmost.Name = "CheckTopmost"
        Me.CheckTopmost.Size = New System.Drawing.Size(93, 16)
        Me.CheckTopmost.TabIndex = 12
        Me.CheckTopmost.Text = "常に前面表示"
        Me.CheckTopmost.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(302, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "テキスト送信位置"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(248, 48)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "新規：ボタン設定タブで最下行に入力します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "修正：修正したい箇所をダブルクリックして編集します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "削除：行を選択してDelキーを押" & _
            "します" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "並替：↑↓ボタンで位置を移動させます"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "テキスト登録方法"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(302, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(329, 24)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "ブラウザの9点のいずれか＋オフセット値のウインドウハンドルを取得し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その位置へテキストをポストします。"
        '
        'CheckAddEnter
        '
        Me.CheckAddEnter.AutoSize = True
        Me.CheckAddEnter.Location = New System.Drawing.Point(11, 26)
        Me.CheckAddEnter.Name = "CheckAddEnter"
        Me.CheckAddEnter.Size = New System.Drawing.Size(147, 16)
        Me.CheckAddEnter.TabIndex = 7
        Me.CheckAddEnter.Text = "テキスト送信時Enter付加"
        Me.CheckAddEnter.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(445, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "オフセットY："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(445, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "オフセットX："
        '
        'TextOffsetY
        '
        Me.TextOffsetY.Location = New System.Drawing.Point(506, 50)
        Me.TextOffsetY.Name = "TextOffsetY"
        Me.TextOffsetY.Size = New System.Drawing.Size(49, 19)
        Me.TextOffsetY.TabIndex = 4
        Me.TextOffsetY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextOffsetX
        '
        Me.TextOffsetX.Location = New System.Drawing.Point(506, 23)
        Me.TextOffsetX.Name = "TextOffsetX"
        Me.TextOffsetX.Size = New System.Drawing.Size(49, 19)
        Me.TextOffsetX.TabIndex = 3
        Me.TextOffsetX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(302, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "テキスト送信位置"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.RadioBR)
        Me.Panel1.Controls.Add(Me.RadioMR)
        Me.Panel1.Controls.Add(Me.RadioTR)
        Me.Panel1.Controls.Add(Me.RadioBM)
        Me.Panel1.Controls.Add(Me.RadioMM)
        Me.Panel1.Controls.Add(Me.RadioTM)
        Me.Panel1.Controls.Add(Me.RadioBL)
        Me.Panel1.Controls.Add(Me.RadioML)
        Me.Panel1.Controls.Add(Me.RadioTL)
        Me.Panel1.Location = New System.Drawing.Point(305, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(127, 78)
        Me.Panel1.TabIndex = 1
        '
        'RadioBR
        '
        Me.RadioBR.AutoSize = True
        Me.RadioBR.Location = New System.Drawing.Point(109, 61)
        Me.RadioBR.Name = "RadioBR"
        Me.RadioBR.Size = New System.Drawing.Size(14, 13)
        Me.RadioBR.TabIndex = 8
        Me.RadioBR.TabStop = True
        Me.RadioBR.UseVisualStyleBackColor = True
        '
        'RadioMR
        '
        Me.RadioMR.AutoSize = True
        Me.RadioMR.Location = New System.Drawing.Point(109, 32)
        Me.RadioMR.Name = "RadioMR"
        Me.RadioMR.Size = New System.Drawing.Size(14, 13)
        Me.RadioMR.TabIndex = 7
        Me.RadioMR.TabStop = True
        Me.RadioMR.UseVisualStyleBackColor = True
        '
        'RadioTR
        '
        Me.RadioTR.AutoSize = True
        Me.RadioTR.Location = New System.Drawing.Point(109, 5)
        Me.RadioTR.Name = "RadioTR"
        Me.RadioTR.Size = New System.Drawing.Size(14, 13)
        Me.RadioTR.TabIndex = 6
        Me.RadioTR.TabStop = True
        Me.RadioTR.UseVisualStyleBackColor = True
        '
        'RadioBM
        '
        Me.RadioBM.AutoSize = True
        Me.RadioBM.Location = New System.Drawing.Point(57, 61)
        Me.RadioBM.Name = "RadioBM"
        Me.RadioBM.Size = New System.Drawing.Size(14, 13)
        Me.RadioBM.TabIndex = 5
        Me.RadioBM.TabStop = True
        Me.RadioBM.UseVisualStyleBackColor = True
        '
        'RadioMM
        '
        Me.RadioMM.AutoSize = True
        Me.RadioMM.Location = New System.Drawing.Point(57, 32)
        Me.RadioMM.Name = "RadioMM"
        Me.RadioMM.Size = New System.Drawing.Size(14, 13)
        Me.RadioMM.TabIndex = 4
        Me.RadioMM.TabStop = True
        Me.RadioMM.UseVisualStyleBackColor = True
        '
        'RadioTM
        '
        Me.RadioTM.AutoSize = True
        Me.RadioTM.Location = New System.Drawing.Point(57, 5)
        Me.RadioTM.Name = "RadioTM"
        Me.RadioTM.Size = New System.Drawing.Size(14, 13)
        Me.RadioTM.TabIndex = 3
        Me.RadioTM.TabStop = True
        Me.RadioTM.UseVisualStyleBackColor = True
        '
        'RadioBL
        '
        Me.RadioBL.AutoSize = True
        Me.RadioBL.Location = New System.Drawing.Point(4, 60)
        Me.RadioBL.Name = "RadioBL"
        Me.RadioBL.Size = New System.Drawing.Size(14, 13)
        Me.RadioBL.TabIndex = 2
        Me.RadioBL.TabStop = True
        Me.RadioBL.UseVisualStyleBackColor = True
        '
        'RadioML
        '
        Me.RadioML.AutoSize = True
        Me.RadioML.Location = New System.Drawing.Point(4, 31)
        Me.RadioML.Name = "RadioML"
        Me.RadioML.Size = New System.Drawing.Size(14, 13)
        Me.RadioML.TabIndex = 1
        Me.RadioML.TabStop = True
        Me.RadioML.UseVisualStyleBackColor = True
        '
        'RadioTL
        '
        Me.RadioTL.AutoSize = True
        Me.RadioTL.Location = New System.Drawing.Point(4, 4)
        Me.RadioTL.Name = "RadioTL"
        Me.RadioTL.Size = New System.Drawing.Size(14, 13)
        Me.RadioTL.TabIndex = 0
        Me.RadioTL.TabStop = True
        Me.RadioTL.UseVisualStyleBackColor = True
        '
        'CheckDirection
        '
        Me.CheckDirection.AutoSize = True
        Me.CheckDirection.Location = New System.Drawing.Point(11, 8)
        Me.CheckDirection.Name = "CheckDirection"
        Me.CheckDirection.Size = New System.Drawing.Size(167, 16)
        Me.CheckDirection.TabIndex = 0
        Me.CheckDirection.Text = "ボタン並び順 左→右/上→下"
        Me.CheckDirection.UseVisualStyleBackColor = True
        '
        'FormStrPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 221)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormStrPanel"
        Me.Text = "文字入力パネル"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageButton.ResumeLayout(False)
        Me.TabPageButtonSet.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSetting.ResumeLayout(False)
        Me.TabPageSetting.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageButton As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TabPageButtonSet As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageSetting As System.Windows.Forms.TabPage
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckDirection As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextOffsetY As System.Windows.Forms.TextBox
    Friend WithEvents TextOffsetX As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioBR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBM As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMM As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTM As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioML As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTL As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextButtonsizeH As System.Windows.Forms.TextBox
    Friend WithEvents TextButtonsizeW As System.Windows.Forms.TextBox
    Friend WithEvents CheckButtonsize As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTopmost As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAddEnter As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
