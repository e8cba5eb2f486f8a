<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHtml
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHtml))
        Me.RichTextHtml = New System.Windows.Forms.RichTextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.RichTextHtmlOriginal = New System.Windows.Forms.RichTextBox()
        Me.TextResult = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonClipboard = New System.Windows.Forms.Button()
        Me.ButtonReload = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelSearch = New System.Windows.Forms.Label()
        Me.ComboOption = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextHtml
        '
        Me.RichTextHtml.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextHtml.DetectUrls = False
        Me.RichTextHtml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextHtml.Location = New System.Drawing.Point(3, 3)
        Me.RichTextHtml.Name = "RichTextHtml"
        Me.RichTextHtml.Size = New System.Drawing.Size(550, 466)
        Me.RichTextHtml.TabIndex = 3
        Me.RichTextHtml.Text = ""
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 66)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(851, 497)
        Me.SplitContainer1.SplitterDistance = 283
        Me.SplitContainer1.TabIndex = 4
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(283, 497)
        Me.TreeView1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(564, 497)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RichTextHtml)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(556, 472)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "HTML(コメント,Script,Style削除)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RichTextHtmlOriginal)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(556, 472)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "HTML(オリジナル)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RichTextHtmlOriginal
        '
        Me.RichTextHtmlOriginal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextHtmlOriginal.DetectUrls = False
        Me.RichTextHtmlOriginal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextHtmlOriginal.Location = New System.Drawing.Point(3, 3)
        Me.RichTextHtmlOriginal.Name = "RichTextHtmlOriginal"
        Me.RichTextHtmlOriginal.Size = New System.Drawing.Size(550, 466)
        Me.RichTextHtmlOriginal.TabIndex = 0
        Me.RichTextHtmlOriginal.Text = ""
        '
        'TextResult
        '
        Me.TextResult.Location = New System.Drawing.Point(79, 20)
        Me.TextResult.Name = "TextResult"
        Me.TextResult.ReadOnly = True
        Me.TextResult.Size = New System.Drawing.Size(451, 19)
        Me.TextResult.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "VB.NETコード記述例"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(191, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(427, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "ツリーを選択すると表示されます。あくまでも目安であり結果を保証するものではありません。"
        '
        'ButtonClipboard
        '
        Me.ButtonClipboard.Location = New System.Drawing.Point(536, 18)
        Me.ButtonClipboard.Name = "ButtonClipboard"
        Me.ButtonClipboard.Size = New System.Drawing.Size(121, 23)
        Me.ButtonClipboard.TabIndex = 8
        Me.ButtonClipboard.Text = "クリップボードにコピー"
        Me.ButtonClipboard.UseVisualStyleBackColor = True
        '
        'ButtonReload
        '
        Me.ButtonReload.Location = New System.Drawing.Point(8, 5)
        Me.ButtonReload.Name = "ButtonReload"
        Me.ButtonReload.Size = New System.Drawing.Size(63, 34)
        Me.ButtonReload.TabIndex = 9
        Me.ButtonReload.Text = "再取得"
        Me.ButtonReload.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(438, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "検索文字："
        '
        'LabelSearch
        '
        Me.LabelSearch.AutoSize = True
        Me.LabelSearch.Location = New System.Drawing.Point(501, 45)
        Me.LabelSearch.Name = "LabelSearch"
        Me.LabelSearch.Size = New System.Drawing.Size(23, 12)
        Me.LabelSearch.TabIndex = 11
        Me.LabelSearch.Text = "---"
        '
        'ComboOption
        '
        Me.ComboOption.FormattingEnabled = True
        Me.ComboOption.Location = New System.Drawing.Point(79, 42)
        Me.ComboOption.Name = "ComboOption"
        Me.ComboOption.Size = New System.Drawing.Size(208, 20)
        Me.ComboOption.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(290, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "例は全体のごく一部です"
        '
        'FormHtml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 569)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboOption)
        Me.Controls.Add(Me.LabelSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonReload)
        Me.Controls.Add(Me.ButtonClipboard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextResult)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormHtml"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Text = "WebBrowserコード作成支援"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextHtml As System.Windows.Forms.RichTextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents RichTextHtmlOriginal As System.Windows.Forms.RichTextBox
    Friend WithEvents TextResult As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonClipboard As System.Windows.Forms.Button
    Friend WithEvents ButtonReload As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelSearch As System.Windows.Forms.Label
    Friend WithEvents ComboOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
