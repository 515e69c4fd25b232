Partial Class FormSearchList
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents LblResult As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents BtnShow As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LblResult = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.BtnShow = New System.Windows.Forms.Button
        Me.BtnBack = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LblResult
        '
        Me.LblResult.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.LblResult.Location = New System.Drawing.Point(8, 8)
        Me.LblResult.Name = "LblResult"
        Me.LblResult.Size = New System.Drawing.Size(384, 24)
        Me.LblResult.TabIndex = 0
        Me.LblResult.Text = "条件に合う問題"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(128, Byte))
        Me.ListBox1.Location = New System.Drawing.Point(8, 40)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(384, 212)
        Me.ListBox1.TabIndex = 1
        '
        'BtnShow
        '
        Me.BtnShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnShow.Location = New System.Drawing.Point(8, 264)
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.Size = New System.Drawing.Size(120, 32)
        Me.BtnShow.TabIndex = 2
        Me.BtnShow.Text = "表示"
        '
        'BtnBack
        '
        Me.BtnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnBack.Location = New System.Drawing.Point(140, 264)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(120, 32)
        Me.BtnBack.TabIndex = 3
        Me.BtnBack.Text = "条件に戻る"
        '
        'BtnClose
        '
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnClose.Location = New System.Drawing.Point(272, 264)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(120, 32)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Text = "閉じる"
        '
        'FormSearchList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(400, 304)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblResult, Me.ListBox1, Me.BtnShow, Me.BtnBack, Me.BtnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSearchList"
        Me.Text = "問題の検索結果"
        Me.ResumeLayout(False)

    End Sub

End Class
