Partial Class FormHTML
    Inherits System.Windows.Forms.Form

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

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormHTML))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Check3, Me.Check2, Me.Check1})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力する項目"
        '
        'Check3
        '
        Me.Check3.Checked = True
        Me.Check3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Check3.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.Check3.Location = New System.Drawing.Point(8, 96)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(248, 24)
        Me.Check3.TabIndex = 2
        Me.Check3.Text = "クイズファイル情報"
        '
        'Check2
        '
        Me.Check2.Checked = True
        Me.Check2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Check2.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.Check2.Location = New System.Drawing.Point(8, 64)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(248, 24)
        Me.Check2.TabIndex = 1
        Me.Check2.Text = "解答の結果（正答率等）"
        '
        'Check1
        '
        Me.Check1.Checked = True
        Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Check1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.Check1.Location = New System.Drawing.Point(8, 32)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(248, 24)
        Me.Check1.TabIndex = 0
        Me.Check1.Text = "解答した問題の問題文"
        '
        'BtnStart
        '
        Me.BtnStart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnStart.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.BtnStart.Location = New System.Drawing.Point(24, 136)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(136, 32)
        Me.BtnStart.TabIndex = 1
        Me.BtnStart.Text = "ファイル作成"
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCancel.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(168, 136)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(136, 32)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "終了"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "output1"
        Me.SaveFileDialog1.Filter = "HTMLファイル(*.htm,*.html)|*.htm;*.html"
        Me.SaveFileDialog1.Title = "あさもぎ - HTMLファイルの作成先"
        '
        'FormHTML
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(312, 174)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnCancel, Me.BtnStart, Me.GroupBox1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(320, 208)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 208)
        Me.Name = "FormHTML"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "あさもぎ - 解答結果のHTML出力"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
