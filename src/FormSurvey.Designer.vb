<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSurvey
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSurvey))
        Me.PictureMagnify = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboOfs = New System.Windows.Forms.ComboBox()
        Me.LabelColor = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabelBrowserRight = New System.Windows.Forms.Label()
        Me.LabelBrowserLeft = New System.Windows.Forms.Label()
        Me.LabelBrowserBottom = New System.Windows.Forms.Label()
        Me.LabelBrowserTop = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LabelScreenLeft = New System.Windows.Forms.Label()
        Me.LabelScreenTop = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LabelScreenLeftOfs = New System.Windows.Forms.Label()
        Me.LabelScreenTopOfs = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LabelColorOfs = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.LabelBrowserRightOfs = New System.Windows.Forms.Label()
        Me.LabelBrowserLeftOfs = New System.Windows.Forms.Label()
        Me.LabelBrowserBottomOfs = New System.Windows.Forms.Label()
        Me.LabelBrowserTopOfs = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        CType(Me.PictureMagnify, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureMagnify
        '
        Me.PictureMagnify.Location = New System.Drawing.Point(12, 11)
        Me.PictureMagnify.Name = "PictureMagnify"
        Me.PictureMagnify.Size = New System.Drawing.Size(304, 304)
        Me.PictureMagnify.TabIndex = 0
        Me.PictureMagnify.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(321, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "マウスカーソル位置"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(459, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "マウスカーソルの30ピクセル"
        '
        'ComboOfs
        '
        Me.ComboOfs.FormattingEnabled = True
        Me.ComboOfs.Items.AddRange(New Object() {"左", "上", "右", "下"})
        Me.ComboOfs.Location = New System.Drawing.Point(586, 5)
        Me.ComboOfs.Name = "ComboOfs"
        Me.ComboOfs.Size = New System.Drawing.Size(40, 20)
        Me.ComboOfs.TabIndex = 4
        '
        'LabelColor
        '
        Me.LabelColor.AutoSize = True
        Me.LabelColor.Location = New System.Drawing.Point(61, 4)
        Me.LabelColor.Name = "LabelColor"
        Me.LabelColor.Size = New System.Drawing.Size(56, 12)
        Me.LabelColor.TabIndex = 5
        Me.LabelColor.Text = "&H000000"
        Me.LabelColor.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Firebrick
        Me.Label4.Location = New System.Drawing.Point(6, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "色："
        Me.Label4.UseMnemonic = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Firebrick
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "ブラウザ座標"
        Me.Label5.UseMnemonic = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(321, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 61)
        Me.Panel1.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.LabelBrowserRight)
        Me.Panel3.Controls.Add(Me.LabelBrowserLeft)
        Me.Panel3.Controls.Add(Me.LabelBrowserBottom)
        Me.Panel3.Controls.Add(Me.LabelBrowserTop)
        Me.Panel3.Location = New System.Drawing.Point(5, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(140, 36)
        Me.Panel3.TabIndex = 8
        '
        'LabelBrowserRight
        '
        Me.LabelBrowserRight.Location = New System.Drawing.Point(104, 12)
        Me.LabelBrowserRight.Name = "LabelBrowserRight"
        Me.LabelBrowserRight.Size = New System.Drawing.Size(34, 12)
        Me.LabelBrowserRight.TabIndex = 11
        Me.LabelBrowserRight.Text = "000"
        Me.LabelBrowserRight.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBrowserLeft
        '
        Me.LabelBrowserLeft.AutoSize = True
        Me.LabelBrowserLeft.Location = New System.Drawing.Point(5, 12)
        Me.LabelBrowserLeft.Name = "LabelBrowserLeft"
        Me.LabelBrowserLeft.Size = New System.Drawing.Size(23, 12)
        Me.LabelBrowserLeft.TabIndex = 10
        Me.LabelBrowserLeft.Text = "000"
        '
        'LabelBrowserBottom
        '
        Me.LabelBrowserBottom.Location = New System.Drawing.Point(48, 21)
        Me.LabelBrowserBottom.Name = "LabelBrowserBottom"
        Me.LabelBrowserBottom.Size = New System.Drawing.Size(34, 12)
        Me.LabelBrowserBottom.TabIndex = 9
        Me.LabelBrowserBottom.Text = "000"
        Me.LabelBrowserBottom.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBrowserTop
        '
        Me.LabelBrowserTop.Location = New System.Drawing.Point(48, 3)
        Me.LabelBrowserTop.Name = "LabelBrowserTop"
        Me.LabelBrowserTop.Size = New System.Drawing.Size(34, 12)
        Me.LabelBrowserTop.TabIndex = 8
        Me.LabelBrowserTop.Text = "000"
        Me.LabelBrowserTop.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.LabelColor)
        Me.Panel2.Location = New System.Drawing.Point(321, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 20)
        Me.Panel2.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Location = New System.Drawing.Point(321, 134)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(150, 61)
        Me.Panel4.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.LabelScreenLeft)
        Me.Panel5.Controls.Add(Me.LabelScreenTop)
        Me.Panel5.Location = New System.Drawing.Point(5, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(140, 36)
        Me.Panel5.TabIndex = 8
        '
        'LabelScreenLeft
        '
        Me.LabelScreenLeft.AutoSize = True
        Me.LabelScreenLeft.Location = New System.Drawing.Point(5, 12)
        Me.LabelScreenLeft.Name = "LabelScreenLeft"
        Me.LabelScreenLeft.Size = New System.Drawing.Size(23, 12)
        Me.LabelScreenLeft.TabIndex = 10
        Me.LabelScreenLeft.Text = "000"
        '
        'LabelScreenTop
        '
        Me.LabelScreenTop.Location = New System.Drawing.Point(48, 3)
        Me.LabelScreenTop.Name = "LabelScreenTop"
        Me.LabelScreenTop.Size = New System.Drawing.Size(34, 12)
        Me.LabelScreenTop.TabIndex = 8
        Me.LabelScreenTop.Text = "000"
        Me.LabelScreenTop.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Firebrick
        Me.Label14.Location = New System.Drawing.Point(3, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "スクリーン座標"
        Me.Label14.UseMnemonic = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Location = New System.Drawing.Point(476, 134)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(150, 61)
        Me.Panel6.TabIndex = 11
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.LabelScreenLeftOfs)
        Me.Panel7.Controls.Add(Me.LabelScreenTopOfs)
        Me.Panel7.Location = New System.Drawing.Point(5, 21)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(140, 36)
        Me.Panel7.TabIndex = 8
        '
        'LabelScreenLeftOfs
        '
        Me.LabelScreenLeftOfs.AutoSize = True
        Me.LabelScreenLeftOfs.Location = New System.Drawing.Point(5, 12)
        Me.LabelScreenLeftOfs.Name = "LabelScreenLeftOfs"
        Me.LabelScreenLeftOfs.Size = New System.Drawing.Size(23, 12)
        Me.LabelScreenLeftOfs.TabIndex = 10
        Me.LabelScreenLeftOfs.Text = "000"
        '
        'LabelScreenTopOfs
        '
        Me.LabelScreenTopOfs.Location = New System.Drawing.Point(48, 3)
        Me.LabelScreenTopOfs.Name = "LabelScreenTopOfs"
        Me.LabelScreenTopOfs.Size = New System.Drawing.Size(34, 12)
        Me.LabelScreenTopOfs.TabIndex = 8
        Me.LabelScreenTopOfs.Text = "000"
        Me.LabelScreenTopOfs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label19.Location = New System.Drawing.Point(3, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 12)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "スクリーン座標"
        Me.Label19.UseMnemonic = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.Label20)
        Me.Panel8.Controls.Add(Me.LabelColorOfs)
        Me.Panel8.Location = New System.Drawing.Point(476, 29)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(150, 20)
        Me.Panel8.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label20.Location = New System.Drawing.Point(6, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "色："
        Me.Label20.UseMnemonic = False
        '
        'LabelColorOfs
        '
        Me.LabelColorOfs.AutoSize = True
        Me.LabelColorOfs.Location = New System.Drawing.Point(61, 4)
        Me.LabelColorOfs.Name = "LabelColorOfs"
        Me.LabelColorOfs.Size = New System.Drawing.Size(56, 12)
        Me.LabelColorOfs.TabIndex = 5
        Me.LabelColorOfs.Text = "&H000000"
        Me.LabelColorOfs.UseMnemonic = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Location = New System.Drawing.Point(476, 61)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(150, 61)
        Me.Panel9.TabIndex = 10
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.Controls.Add(Me.LabelBrowserRightOfs)
        Me.Panel10.Controls.Add(Me.LabelBrowserLeftOfs)
        Me.Panel10.Controls.Add(Me.LabelBrowserBottomOfs)
        Me.Panel10.Controls.Add(Me.LabelBrowserTopOfs)
        Me.Panel10.Location = New System.Drawing.Point(5, 21)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(140, 36)
        Me.Panel10.TabIndex = 8
        '
        'LabelBrowserRightOfs
        '
        Me.LabelBrowserRightOfs.Location = New System.Drawing.Point(104, 12)
        Me.LabelBrowserRightOfs.Name = "LabelBrowserRightOfs"
        Me.LabelBrowserRightOfs.Size = New System.Drawing.Size(34, 12)
        Me.LabelBrowserRightOfs.TabIndex = 11
        Me.LabelBrowserRightOfs.Text = "000"
        Me.LabelBrowserRightOfs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBrowserLeftOfs
        '
        Me.LabelBrowserLeftOfs.AutoSize = True
        Me.LabelBrowserLeftOfs.Location = New System.Drawing.Point(5, 12)
        Me.LabelBrowserLeftOfs.Name = "LabelBrowserLeftOfs"
        Me.LabelBrowserLeftOfs.Size = New System.Drawing.Size(23, 12)
        Me.LabelBrowserLeftOfs.TabIndex = 10
        Me.LabelBrowserLeftOfs.Text = "000"
        '
        'LabelBrowserBottomOfs
        '
        Me.LabelBrowserBottomOfs.Location = New System.Drawing.Point(48, 21)
        Me.LabelBrowserBottomOfs.Name = "LabelBrowserBottomOfs"
        Me.LabelBrowserBottomOfs.Size = New System.Drawing.Size(34, 12)
        Me.LabelBrowserBottomOfs.TabIndex = 9
        Me.LabelBrowserBottomOfs.Text = "000"
        Me.LabelBrowserBottomOfs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBrowserTopOfs
        '
        Me.LabelBrowserTopOfs.Location = New System.Drawing.Point(48, 3)
        Me.LabelBrowserTopOfs.Name = "LabelBrowserTopOfs"
        Me.LabelBrowserTopOfs.Size = New System.Drawing.Size(34, 12)
        Me.LabelBrowserTopOfs.TabIndex = 8
        Me.LabelBrowserTopOfs.Text = "000"
        Me.LabelBrowserTopOfs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label26.Location = New System.Drawing.Point(3, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 12)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "ブラウザ座標"
        Me.Label26.UseMnemonic = False
        '
        'FormSurvey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(637, 327)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboOfs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureMagnify)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSurvey"
        Me.Text = "色と位置計測"
        CType(Me.PictureMagnify, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureMagnify As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboOfs As System.Windows.Forms.ComboBox
    Friend WithEvents LabelColor As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LabelBrowserRight As System.Windows.Forms.Label
    Friend WithEvents LabelBrowserLeft As System.Windows.Forms.Label
    Friend WithEvents LabelBrowserBottom As System.Windows.Forms.Label
    Friend WithEvents LabelBrowserTop As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LabelScreenLeft As System.Windows.Forms.Label
    Friend WithEvents LabelScreenTop As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents LabelScreenLeftOfs As System.Windows.Forms.Label
    Friend WithEvents LabelScreenTopOfs As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LabelColorOfs As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents LabelBrowserRightOfs As System.Windows.Forms.Label
    Friend WithEvents LabelBrowserLeftOfs As System.Windows.Forms.Label
    Friend WithEvents LabelBrowserBottomOfs As System.Windows.Forms.Label
    Friend WithEvents LabelBrowserTopOfs As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label

End Class
