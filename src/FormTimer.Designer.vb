<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTimer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTimer))
        Me.CheckStart = New System.Windows.Forms.CheckBox()
        Me.CheckStop = New System.Windows.Forms.CheckBox()
        Me.DatePickerStart = New System.Windows.Forms.DateTimePicker()
        Me.TimePickerStart = New System.Windows.Forms.DateTimePicker()
        Me.TimePickerStop = New System.Windows.Forms.DateTimePicker()
        Me.DatePickerStop = New System.Windows.Forms.DateTimePicker()
        Me.LabelRemainStart = New System.Windows.Forms.Label()
        Me.LabelRemainStop = New System.Windows.Forms.Label()
        Me.CheckTopMost = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CheckStart
        '
        Me.CheckStart.AutoSize = True
        Me.CheckStart.Location = New System.Drawing.Point(7, 5)
        Me.CheckStart.Name = "CheckStart"
        Me.CheckStart.Size = New System.Drawing.Size(48, 16)
        Me.CheckStart.TabIndex = 0
        Me.CheckStart.Text = "実行"
        Me.CheckStart.UseVisualStyleBackColor = True
        '
        'CheckStop
        '
        Me.CheckStop.AutoSize = True
        Me.CheckStop.Location = New System.Drawing.Point(7, 28)
        Me.CheckStop.Name = "CheckStop"
        Me.CheckStop.Size = New System.Drawing.Size(48, 16)
        Me.CheckStop.TabIndex = 1
        Me.CheckStop.Text = "停止"
        Me.CheckStop.UseVisualStyleBackColor = True
        '
        'DatePickerStart
        '
        Me.DatePickerStart.CustomFormat = "yyyy年MM月dd日(ddd)"
        Me.DatePickerStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePickerStart.Location = New System.Drawing.Point(53, 2)
        Me.DatePickerStart.Name = "DatePickerStart"
        Me.DatePickerStart.Size = New System.Drawing.Size(136, 19)
        Me.DatePickerStart.TabIndex = 2
        '
        'TimePickerStart
        '
        Me.TimePickerStart.CustomFormat = "HH時mm分ss秒"
        Me.TimePickerStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimePickerStart.Location = New System.Drawing.Point(196, 2)
        Me.TimePickerStart.Name = "TimePickerStart"
        Me.TimePickerStart.ShowUpDown = True
        Me.TimePickerStart.Size = New System.Drawing.Size(101, 19)
        Me.TimePickerStart.TabIndex = 3
        '
        'TimePickerStop
        '
        Me.TimePickerStop.CustomFormat = "HH時mm分ss秒"
        Me.TimePickerStop.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimePickerStop.Location = New System.Drawing.Point(196, 25)
        Me.TimePickerStop.Name = "TimePickerStop"
        Me.TimePickerStop.ShowUpDown = True
        Me.TimePickerStop.Size = New System.Drawing.Size(101, 19)
        Me.TimePickerStop.TabIndex = 5
        '
        'DatePickerStop
        '
        Me.DatePickerStop.CustomFormat = "yyyy年MM月dd日(ddd)"
        Me.DatePickerStop.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePickerStop.Location = New System.Drawing.Point(53, 25)
        Me.DatePickerStop.Name = "DatePickerStop"
        Me.DatePickerStop.Size = New System.Drawing.Size(136, 19)
        Me.DatePickerStop.TabIndex = 4
        '
        'LabelRemainStart
        '
        Me.LabelRemainStart.AutoSize = True
        Me.LabelRemainStart.Location = New System.Drawing.Point(301, 6)
        Me.LabelRemainStart.Name = "LabelRemainStart"
        Me.LabelRemainStart.Size = New System.Drawing.Size(101, 12)
        Me.LabelRemainStart.TabIndex = 6
        Me.LabelRemainStart.Text = "00時間00分00秒後"
        '
        'LabelRemainStop
        '
        Me.LabelRemainStop.AutoSize = True
        Me.LabelRemainStop.Location = New System.Drawing.Point(301, 29)
        Me.LabelRemainStop.Name = "LabelRemainStop"
        Me.LabelRemainStop.Size = New System.Drawing.Size(101, 12)
        Me.LabelRemainStop.TabIndex = 7
        Me.LabelRemainStop.Text = "00時間00分00秒後"
        '
        'CheckTopMost
        '
        Me.CheckTopMost.AutoSize = True
        Me.CheckTopMost.Location = New System.Drawing.Point(414, 5)
        Me.CheckTopMost.Name = "CheckTopMost"
        Me.CheckTopMost.Size = New System.Drawing.Size(60, 16)
        Me.CheckTopMost.TabIndex = 10
        Me.CheckTopMost.Text = "最前面"
        Me.CheckTopMost.UseVisualStyleBackColor = True
        '
        'FormTimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 51)
        Me.Controls.Add(Me.CheckTopMost)
        Me.Controls.Add(Me.LabelRemainStop)
        Me.Controls.Add(Me.LabelRemainStart)
        Me.Controls.Add(Me.TimePickerStop)
        Me.Controls.Add(Me.DatePickerStop)
        Me.Controls.Add(Me.TimePickerStart)
        Me.Controls.Add(Me.DatePickerStart)
        Me.Controls.Add(Me.CheckStop)
        Me.Controls.Add(Me.CheckStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTimer"
        Me.Text = "タイマー(指定時刻にアドインプログラムを実行または停止します)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckStart As System.Windows.Forms.CheckBox
    Friend WithEvents CheckStop As System.Windows.Forms.CheckBox
    Friend WithEvents DatePickerStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimePickerStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimePickerStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents DatePickerStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelRemainStart As System.Windows.Forms.Label
    Friend WithEvents LabelRemainStop As System.Windows.Forms.Label
    Friend WithEvents CheckTopMost As System.Windows.Forms.CheckBox

End Class
