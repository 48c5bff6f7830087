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
        Me.components = New System.ComponentModel.Container()
        Me.CBFontFamily = New System.Windows.Forms.ComboBox()
        Me.LFont = New System.Windows.Forms.Label()
        Me.BConfFont = New System.Windows.Forms.Button()
        Me.LFontSize = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NFontSize = New System.Windows.Forms.NumericUpDown()
        Me.BStart = New System.Windows.Forms.Button()
        Me.LOutputTime = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BReset = New System.Windows.Forms.Button()
        CType(Me.NFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBFontFamily
        '
        Me.CBFontFamily.FormattingEnabled = True
        Me.CBFontFamily.Location = New System.Drawing.Point(176, 41)
        Me.CBFontFamily.Name = "CBFontFamily"
        Me.CBFontFamily.Size = New System.Drawing.Size(196, 20)
        Me.CBFontFamily.TabIndex = 20
        '
        'LFont
        '
        Me.LFont.AutoSize = True
        Me.LFont.ForeColor = System.Drawing.Color.White
        Me.LFont.Location = New System.Drawing.Point(98, 45)
        Me.LFont.Name = "LFont"
        Me.LFont.Size = New System.Drawing.Size(72, 12)
        Me.LFont.TabIndex = 18
        Me.LFont.Text = "フォントの種類"
        '
        'BConfFont
        '
        Me.BConfFont.Location = New System.Drawing.Point(12, 39)
        Me.BConfFont.Name = "BConfFont"
        Me.BConfFont.Size = New System.Drawing.Size(80, 23)
        Me.BConfFont.TabIndex = 19
        Me.BConfFont.Text = "フォント設定"
        Me.BConfFont.UseVisualStyleBackColor = True
        '
        'LFontSize
        '
        Me.LFontSize.AutoSize = True
        Me.LFontSize.ForeColor = System.Drawing.Color.White
        Me.LFontSize.Location = New System.Drawing.Point(12, 16)
        Me.LFontSize.Name = "LFontSize"
        Me.LFontSize.Size = New System.Drawing.Size(58, 12)
        Me.LFontSize.TabIndex = 17
        Me.LFontSize.Text = "文字サイズ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(132, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Pt"
        '
        'NFontSize
        '
        Me.NFontSize.Location = New System.Drawing.Point(76, 14)
        Me.NFontSize.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NFontSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NFontSize.Name = "NFontSize"
        Me.NFontSize.Size = New System.Drawing.Size(50, 19)
        Me.NFontSize.TabIndex = 15
        Me.NFontSize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'BStart
        '
        Me.BStart.Location = New System.Drawing.Point(154, 10)
        Me.BStart.Name = "BStart"
        Me.BStart.Size = New System.Drawing.Size(152, 23)
        Me.BStart.TabIndex = 13
        Me.BStart.Text = "開始"
        Me.BStart.UseVisualStyleBackColor = True
        '
        'LOutputTime
        '
        Me.LOutputTime.AutoSize = True
        Me.LOutputTime.Font = New System.Drawing.Font("MS UI Gothic", 129.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LOutputTime.ForeColor = System.Drawing.Color.White
        Me.LOutputTime.Location = New System.Drawing.Point(12, 65)
        Me.LOutputTime.Name = "LOutputTime"
        Me.LOutputTime.Size = New System.Drawing.Size(613, 173)
        Me.LOutputTime.TabIndex = 12
        Me.LOutputTime.Text = "00'00''0"
        '
        'Timer1
        '
        '
        'BReset
        '
        Me.BReset.Enabled = False
        Me.BReset.Location = New System.Drawing.Point(312, 10)
        Me.BReset.Name = "BReset"
        Me.BReset.Size = New System.Drawing.Size(60, 23)
        Me.BReset.TabIndex = 14
        Me.BReset.Text = "リセット"
        Me.BReset.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(637, 249)
        Me.Controls.Add(Me.CBFontFamily)
        Me.Controls.Add(Me.LFont)
        Me.Controls.Add(Me.BConfFont)
        Me.Controls.Add(Me.LFontSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NFontSize)
        Me.Controls.Add(Me.BStart)
        Me.Controls.Add(Me.LOutputTime)
        Me.Controls.Add(Me.BReset)
        Me.Name = "Form1"
        Me.Text = "StopWatch"
        CType(Me.NFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CBFontFamily As ComboBox
    Friend WithEvents LFont As Label
    Friend WithEvents BConfFont As Button
    Friend WithEvents LFontSize As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents NFontSize As NumericUpDown
    Friend WithEvents BStart As Button
    Friend WithEvents LOutputTime As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents BReset As Button
End Class
