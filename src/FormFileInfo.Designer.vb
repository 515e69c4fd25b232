Partial Public Class FormFileInfo
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化は InitializeComponent() 呼び出しの後で追加します。

    End Sub

    'フォームはコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'メモ: 以下の手続きは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents File As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Comment As System.Windows.Forms.Label
    Friend WithEvents TradeMark As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Author As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents Genre As System.Windows.Forms.Label
    Friend WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents QAmount As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Number As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormFileInfo))
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.QAmount = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Comment = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TradeMark = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Author = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Copyright = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Number = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Genre = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Title = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.File = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(400, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "閉じる"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.QAmount, Me.Label3, Me.Comment, Me.Label14, Me.TradeMark, Me.Label16, Me.Author, Me.Label12, Me.Copyright, Me.Label10, Me.Number, Me.Label8, Me.Genre, Me.Label6, Me.Title, Me.Label4, Me.File, Me.Label1})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 400)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'QAmount
        '
        Me.QAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.QAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.QAmount.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.QAmount.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QAmount.Location = New System.Drawing.Point(92, 368)
        Me.QAmount.Name = "QAmount"
        Me.QAmount.Size = New System.Drawing.Size(396, 23)
        Me.QAmount.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 368)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "問題数"
        '
        'Comment
        '
        Me.Comment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Comment.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comment.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Comment.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Comment.Location = New System.Drawing.Point(92, 244)
        Me.Comment.Name = "Comment"
        Me.Comment.Size = New System.Drawing.Size(396, 96)
        Me.Comment.TabIndex = 32
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 244)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 23)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "説明等"
        '
        'TradeMark
        '
        Me.TradeMark.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TradeMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.TradeMark.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TradeMark.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TradeMark.Location = New System.Drawing.Point(92, 212)
        Me.TradeMark.Name = "TradeMark"
        Me.TradeMark.Size = New System.Drawing.Size(396, 23)
        Me.TradeMark.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 212)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 23)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "商標"
        '
        'Author
        '
        Me.Author.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Author.Cursor = System.Windows.Forms.Cursors.Default
        Me.Author.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Author.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Author.Location = New System.Drawing.Point(92, 180)
        Me.Author.Name = "Author"
        Me.Author.Size = New System.Drawing.Size(396, 23)
        Me.Author.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "著作者"
        '
        'Copyright
        '
        Me.Copyright.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Copyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.Copyright.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Copyright.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Copyright.Location = New System.Drawing.Point(92, 148)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(396, 23)
        Me.Copyright.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 23)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "著作権"
        '
        'Number
        '
        Me.Number.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Number.Cursor = System.Windows.Forms.Cursors.Default
        Me.Number.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Number.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Number.Location = New System.Drawing.Point(92, 116)
        Me.Number.Name = "Number"
        Me.Number.Size = New System.Drawing.Size(396, 23)
        Me.Number.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "分類番号"
        '
        'Genre
        '
        Me.Genre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Genre.Cursor = System.Windows.Forms.Cursors.Default
        Me.Genre.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Genre.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Genre.Location = New System.Drawing.Point(92, 84)
        Me.Genre.Name = "Genre"
        Me.Genre.Size = New System.Drawing.Size(396, 23)
        Me.Genre.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "ジャンル"
        '
        'Title
        '
        Me.Title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Title.Cursor = System.Windows.Forms.Cursors.Default
        Me.Title.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Title.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Title.Location = New System.Drawing.Point(92, 52)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(396, 23)
        Me.Title.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "タイトル"
        '
        'File
        '
        Me.File.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.File.Cursor = System.Windows.Forms.Cursors.Default
        Me.File.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.File.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.File.Location = New System.Drawing.Point(92, 20)
        Me.File.Name = "File"
        Me.File.Size = New System.Drawing.Size(396, 23)
        Me.File.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "ファイル名"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'FormFileInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(512, 446)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.Button1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(520, 480)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(520, 480)
        Me.Name = "FormFileInfo"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "あさもぎ - あさもぎファイルの情報"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
