<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.StartIndexTextBox = New System.Windows.Forms.TextBox
        Me.DigitComboBox = New System.Windows.Forms.ComboBox
        Me.PrefixTextBox = New System.Windows.Forms.TextBox
        Me.SuffixTextBox = New System.Windows.Forms.TextBox
        Me.SavePathTextBox = New System.Windows.Forms.TextBox
        Me.CaptureKeyTextBox = New System.Windows.Forms.TextBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.CancellButton = New System.Windows.Forms.Button
        Me.ImageFormatComboBox = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "実行Key"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "開始番号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(178, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "桁数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "接頭語"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(12, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "接尾語"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(12, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "保存先"
        '
        'StartIndexTextBox
        '
        Me.StartIndexTextBox.Location = New System.Drawing.Point(85, 71)
        Me.StartIndexTextBox.Name = "StartIndexTextBox"
        Me.StartIndexTextBox.Size = New System.Drawing.Size(87, 19)
        Me.StartIndexTextBox.TabIndex = 2
        '
        'DigitComboBox
        '
        Me.DigitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DigitComboBox.FormattingEnabled = True
        Me.DigitComboBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DigitComboBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.DigitComboBox.Location = New System.Drawing.Point(221, 71)
        Me.DigitComboBox.Name = "DigitComboBox"
        Me.DigitComboBox.Size = New System.Drawing.Size(63, 20)
        Me.DigitComboBox.TabIndex = 3
        '
        'PrefixTextBox
        '
        Me.PrefixTextBox.Location = New System.Drawing.Point(85, 40)
        Me.PrefixTextBox.Name = "PrefixTextBox"
        Me.PrefixTextBox.Size = New System.Drawing.Size(199, 19)
        Me.PrefixTextBox.TabIndex = 1
        '
        'SuffixTextBox
        '
        Me.SuffixTextBox.Location = New System.Drawing.Point(85, 101)
        Me.SuffixTextBox.Name = "SuffixTextBox"
        Me.SuffixTextBox.Size = New System.Drawing.Size(199, 19)
        Me.SuffixTextBox.TabIndex = 4
        '
        'SavePathTextBox
        '
        Me.SavePathTextBox.Location = New System.Drawing.Point(16, 181)
        Me.SavePathTextBox.Name = "SavePathTextBox"
        Me.SavePathTextBox.Size = New System.Drawing.Size(268, 19)
        Me.SavePathTextBox.TabIndex = 6
        '
        'CaptureKeyTextBox
        '
        Me.CaptureKeyTextBox.Location = New System.Drawing.Point(85, 9)
        Me.CaptureKeyTextBox.Name = "CaptureKeyTextBox"
        Me.CaptureKeyTextBox.Size = New System.Drawing.Size(199, 19)
        Me.CaptureKeyTextBox.TabIndex = 0
        Me.CaptureKeyTextBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(16, 217)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(131, 23)
        Me.SaveButton.TabIndex = 7
        Me.SaveButton.Text = "設定保存"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CancellButton
        '
        Me.CancellButton.Location = New System.Drawing.Point(153, 217)
        Me.CancellButton.Name = "CancellButton"
        Me.CancellButton.Size = New System.Drawing.Size(131, 23)
        Me.CancellButton.TabIndex = 8
        Me.CancellButton.Text = "キャンセル"
        Me.CancellButton.UseVisualStyleBackColor = True
        '
        'ImageFormatComboBox
        '
        Me.ImageFormatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ImageFormatComboBox.FormattingEnabled = True
        Me.ImageFormatComboBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImageFormatComboBox.Items.AddRange(New Object() {"PNG", "GIF", "JPEG", "BMP"})
        Me.ImageFormatComboBox.Location = New System.Drawing.Point(84, 130)
        Me.ImageFormatComboBox.Name = "ImageFormatComboBox"
        Me.ImageFormatComboBox.Size = New System.Drawing.Size(200, 20)
        Me.ImageFormatComboBox.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(13, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "保存形式"
        '
        'SettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(301, 252)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ImageFormatComboBox)
        Me.Controls.Add(Me.CancellButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CaptureKeyTextBox)
        Me.Controls.Add(Me.SavePathTextBox)
        Me.Controls.Add(Me.SuffixTextBox)
        Me.Controls.Add(Me.PrefixTextBox)
        Me.Controls.Add(Me.DigitComboBox)
        Me.Controls.Add(Me.StartIndexTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SettingForm"
        Me.Opacity = 0.8
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Setting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents StartIndexTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DigitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PrefixTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SuffixTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SavePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CaptureKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancellButton As System.Windows.Forms.Button
    Friend WithEvents ImageFormatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
