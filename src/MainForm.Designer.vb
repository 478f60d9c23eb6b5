<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.NextIndexLabel = New System.Windows.Forms.Label()
        Me.TotalCaptureLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 200
        '
        'NextIndexLabel
        '
        Me.NextIndexLabel.BackColor = System.Drawing.Color.Transparent
        Me.NextIndexLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NextIndexLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextIndexLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NextIndexLabel.Location = New System.Drawing.Point(0, 0)
        Me.NextIndexLabel.Name = "NextIndexLabel"
        Me.NextIndexLabel.Size = New System.Drawing.Size(597, 23)
        Me.NextIndexLabel.TabIndex = 0
        Me.NextIndexLabel.Text = "Next file name："
        Me.NextIndexLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalCaptureLabel
        '
        Me.TotalCaptureLabel.BackColor = System.Drawing.Color.Transparent
        Me.TotalCaptureLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TotalCaptureLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TotalCaptureLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TotalCaptureLabel.Location = New System.Drawing.Point(0, 23)
        Me.TotalCaptureLabel.Name = "TotalCaptureLabel"
        Me.TotalCaptureLabel.Size = New System.Drawing.Size(597, 27)
        Me.TotalCaptureLabel.TabIndex = 1
        Me.TotalCaptureLabel.Text = "Total capture：000"
        Me.TotalCaptureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.Capture_logo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(597, 309)
        Me.Controls.Add(Me.TotalCaptureLabel)
        Me.Controls.Add(Me.NextIndexLabel)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Opacity = 0.8R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Super Display Capture Pro"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents NextIndexLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCaptureLabel As System.Windows.Forms.Label

End Class
