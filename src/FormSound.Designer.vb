Partial Public Class FormSound
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	Friend WithEvents BtnPause As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents BtnStop As System.Windows.Forms.Button
	Friend WithEvents BtnStart As System.Windows.Forms.Button
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSound))
        Me.BtnStart = New System.Windows.Forms.Button
        Me.BtnPause = New System.Windows.Forms.Button
        Me.BtnStop = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'BtnStart
        '
        Me.BtnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStart.Image = CType(resources.GetObject("BtnStart.Image"), System.Drawing.Bitmap)
        Me.BtnStart.Location = New System.Drawing.Point(80, 8)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(64, 64)
        Me.BtnStart.TabIndex = 0
        '
        'BtnPause
        '
        Me.BtnPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPause.Image = CType(resources.GetObject("BtnPause.Image"), System.Drawing.Bitmap)
        Me.BtnPause.Location = New System.Drawing.Point(152, 8)
        Me.BtnPause.Name = "BtnPause"
        Me.BtnPause.Size = New System.Drawing.Size(64, 64)
        Me.BtnPause.TabIndex = 1
        '
        'BtnStop
        '
        Me.BtnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStop.Image = CType(resources.GetObject("BtnStop.Image"), System.Drawing.Bitmap)
        Me.BtnStop.Location = New System.Drawing.Point(224, 8)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(64, 64)
        Me.BtnStop.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 80)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "MIDI|*.mid|WAVE|*.wav|WMA|*.wma"
        '
        'FormSound
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(296, 78)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.BtnStop, Me.BtnPause, Me.BtnStart})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(304, 112)
        Me.MinimumSize = New System.Drawing.Size(304, 112)
        Me.Name = "FormSound"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "あさもぎ - 音声再生"
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
