<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddIn
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAddIn))
        Me.DataGridViewAddIn = New System.Windows.Forms.DataGridView()
        Me.ColumnFilename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAddIn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.RadioNotepad = New System.Windows.Forms.RadioButton()
        Me.RadioTxt = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridViewAddIn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewAddIn
        '
        Me.DataGridViewAddIn.AllowUserToAddRows = False
        Me.DataGridViewAddIn.AllowUserToDeleteRows = False
        Me.DataGridViewAddIn.AllowUserToOrderColumns = True
        Me.DataGridViewAddIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewAddIn.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewAddIn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAddIn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnFilename, Me.ColumnAddIn})
        Me.DataGridViewAddIn.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewAddIn.Name = "DataGridViewAddIn"
        Me.DataGridViewAddIn.ReadOnly = True
        Me.DataGridViewAddIn.RowTemplate.Height = 21
        Me.DataGridViewAddIn.Size = New System.Drawing.Size(783, 345)
        Me.DataGridViewAddIn.TabIndex = 0
        '
        'ColumnFilename
        '
        Me.ColumnFilename.HeaderText = "ファイル名"
        Me.ColumnFilename.Name = "ColumnFilename"
        Me.ColumnFilename.ReadOnly = True
        '
        'ColumnAddIn
        '
        Me.ColumnAddIn.HeaderText = "概要"
        Me.ColumnAddIn.Name = "ColumnAddIn"
        Me.ColumnAddIn.ReadOnly = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.Location = New System.Drawing.Point(720, 363)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 4
        Me.ButtonExit.Text = "閉じる"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdd.Location = New System.Drawing.Point(548, 363)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(166, 23)
        Me.ButtonAdd.TabIndex = 3
        Me.ButtonAdd.Text = "アドインプログラム追加"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RadioNotepad
        '
        Me.RadioNotepad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioNotepad.AutoSize = True
        Me.RadioNotepad.Location = New System.Drawing.Point(140, 367)
        Me.RadioNotepad.Name = "RadioNotepad"
        Me.RadioNotepad.Size = New System.Drawing.Size(52, 16)
        Me.RadioNotepad.TabIndex = 1
        Me.RadioNotepad.TabStop = True
        Me.RadioNotepad.Text = "メモ帳"
        Me.RadioNotepad.UseVisualStyleBackColor = True
        '
        'RadioTxt
        '
        Me.RadioTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioTxt.AutoSize = True
        Me.RadioTxt.Location = New System.Drawing.Point(198, 367)
        Me.RadioTxt.Name = "RadioTxt"
        Me.RadioTxt.Size = New System.Drawing.Size(186, 16)
        Me.RadioTxt.TabIndex = 2
        Me.RadioTxt.TabStop = True
        Me.RadioTxt.Text = ".txtに関連付けられているプログラム"
        Me.RadioTxt.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 369)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "編集で起動するエディタ："
        '
        'FormAddIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 394)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioTxt)
        Me.Controls.Add(Me.RadioNotepad)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.DataGridViewAddIn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAddIn"
        Me.Text = "アドインプログラム"
        CType(Me.DataGridViewAddIn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewAddIn As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnFilename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAddIn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RadioNotepad As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTxt As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
