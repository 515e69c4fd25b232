Partial Class FormMain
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
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuNextQ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBeforeQ As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCheck As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFileInfo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOpenDic As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVersion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageCheck As System.Windows.Forms.ImageList
    Friend WithEvents TextGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuClearEm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAllCopy As System.Windows.Forms.MenuItem
    Friend WithEvents OptionImageList As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuOption As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemHTML As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemFind As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFind2 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LabelMark As System.Windows.Forms.Label
    Friend WithEvents TimerMark As System.Windows.Forms.Timer
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDataOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDataNameSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDataSave As System.Windows.Forms.MenuItem
    Friend WithEvents OpenDataFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveDataFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuGraph As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemResearch As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OptionList As System.Windows.Forms.ListView
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelNum As System.Windows.Forms.Label
    Friend WithEvents LblTimeOut As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TimerPic As System.Windows.Forms.PictureBox
    Friend WithEvents TimeBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelRe As System.Windows.Forms.Label
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> Public Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormMain))
        Me.LabelNum = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuCopy = New System.Windows.Forms.MenuItem()
        Me.MenuAllCopy = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuEm = New System.Windows.Forms.MenuItem()
        Me.MenuClearEm = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuOpen = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuDataOpen = New System.Windows.Forms.MenuItem()
        Me.MenuDataSave = New System.Windows.Forms.MenuItem()
        Me.MenuDataNameSave = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuEnd = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuNextQ = New System.Windows.Forms.MenuItem()
        Me.MenuBeforeQ = New System.Windows.Forms.MenuItem()
        Me.MenuCheck = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItemResearch = New System.Windows.Forms.MenuItem()
        Me.MenuItemFind = New System.Windows.Forms.MenuItem()
        Me.MenuItemFind2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuFileInfo = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuOpenDic = New System.Windows.Forms.MenuItem()
        Me.MenuGraph = New System.Windows.Forms.MenuItem()
        Me.MenuItemHTML = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuOption = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuHelp = New System.Windows.Forms.MenuItem()
        Me.MenuVersion = New System.Windows.Forms.MenuItem()
        Me.ImageCheck = New System.Windows.Forms.ImageList(Me.components)
        Me.TextGroup = New System.Windows.Forms.GroupBox()
        Me.LabelMark = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OptionList = New System.Windows.Forms.ListView()
        Me.OptionImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelRe = New System.Windows.Forms.Label()
        Me.TimerPic = New System.Windows.Forms.PictureBox()
        Me.TimeBar = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LblTimeOut = New System.Windows.Forms.Label()
        Me.TimerMark = New System.Windows.Forms.Timer(Me.components)
        Me.OpenDataFile = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDataFile = New System.Windows.Forms.SaveFileDialog()
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton()
        Me.TextGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelNum
        '
        Me.LabelNum.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNum.Location = New System.Drawing.Point(8, 8)
        Me.LabelNum.Name = "LabelNum"
        Me.LabelNum.Size = New System.Drawing.Size(624, 24)
        Me.LabelNum.TabIndex = 3
        Me.LabelNum.Text = "あさもぎ（あさとみ模擬試験ソフトウェア）"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "あさもぎファイル(*.amq)|*.amq"
        Me.OpenFileDialog1.Title = "あさもぎファイルを開く"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.Color.Green
        Me.RichTextBox1.ContextMenu = Me.ContextMenu1
        Me.RichTextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RichTextBox1.DetectUrls = False
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.White
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(734, 64)
        Me.RichTextBox1.TabIndex = 6
        Me.RichTextBox1.Text = ""
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuCopy, Me.MenuAllCopy, Me.MenuItem7, Me.MenuEm, Me.MenuClearEm})
        '
        'MenuCopy
        '
        Me.MenuCopy.Index = 0
        Me.MenuCopy.Text = "コピー"
        '
        'MenuAllCopy
        '
        Me.MenuAllCopy.Index = 1
        Me.MenuAllCopy.Text = "全文をコピー"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'MenuEm
        '
        Me.MenuEm.Index = 3
        Me.MenuEm.Text = "選択範囲の強調"
        '
        'MenuClearEm
        '
        Me.MenuClearEm.Index = 4
        Me.MenuClearEm.Text = "選択範囲の強調を消す"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(64, 64)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 368)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(882, 73)
        Me.ToolBar1.TabIndex = 8
        Me.ToolBar1.Wrappable = False
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.ToolTipText = "あさもぎファイルを開く"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.ToolTipText = "使い方"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Enabled = False
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.ToolTipText = "クイズ辞書を開く"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Enabled = False
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.ToolTipText = "採点"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Enabled = False
        Me.ToolBarButton5.ImageIndex = 5
        Me.ToolBarButton5.ToolTipText = "前の問題へ"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Enabled = False
        Me.ToolBarButton6.ImageIndex = 6
        Me.ToolBarButton6.ToolTipText = "次の問題へ"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Enabled = False
        Me.ToolBarButton7.ImageIndex = 7
        Me.ToolBarButton7.ToolTipText = "解答結果のHTML出力"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Enabled = False
        Me.ToolBarButton8.ImageIndex = 8
        Me.ToolBarButton8.ToolTipText = "正解率のグラフ表示"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem5, Me.MenuItem9, Me.MenuItem14})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuOpen, Me.MenuItem4, Me.MenuItem6, Me.MenuItem10, Me.MenuEnd})
        Me.MenuItem1.Text = "ファイル(&F)"
        '
        'MenuOpen
        '
        Me.MenuOpen.Index = 0
        Me.MenuOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuOpen.Text = "あさもぎファイルを開く(&O)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuDataOpen, Me.MenuDataSave, Me.MenuDataNameSave})
        Me.MenuItem6.Text = "挑戦データ(&D)"
        '
        'MenuDataOpen
        '
        Me.MenuDataOpen.Index = 0
        Me.MenuDataOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.MenuDataOpen.Text = "開く(&O)"
        '
        'MenuDataSave
        '
        Me.MenuDataSave.Index = 1
        Me.MenuDataSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuDataSave.Text = "上書き保存(&S)"
        '
        'MenuDataNameSave
        '
        Me.MenuDataNameSave.Index = 2
        Me.MenuDataNameSave.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.MenuDataNameSave.Text = "名前を付けて保存(&A)"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 3
        Me.MenuItem10.Text = "-"
        '
        'MenuEnd
        '
        Me.MenuEnd.Index = 4
        Me.MenuEnd.Text = "終了(&X)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuNextQ, Me.MenuBeforeQ, Me.MenuCheck, Me.MenuItem2, Me.MenuItem12, Me.MenuFileInfo})
        Me.MenuItem5.Text = "クイズ(&Q)"
        '
        'MenuNextQ
        '
        Me.MenuNextQ.Index = 0
        Me.MenuNextQ.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuNextQ.Text = "次の問題へ(&N)"
        '
        'MenuBeforeQ
        '
        Me.MenuBeforeQ.Index = 1
        Me.MenuBeforeQ.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.MenuBeforeQ.Text = "前の問題へ(&B)"
        '
        'MenuCheck
        '
        Me.MenuCheck.Index = 2
        Me.MenuCheck.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.MenuCheck.Text = "採点(&C)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemResearch, Me.MenuItemFind, Me.MenuItemFind2})
        Me.MenuItem2.Text = "検索(&F)"
        '
        'MenuItemResearch
        '
        Me.MenuItemResearch.Index = 0
        Me.MenuItemResearch.Text = "詳細な検索(&F)"
        '
        'MenuItemFind
        '
        Me.MenuItemFind.Index = 1
        Me.MenuItemFind.Text = "参照番号で検索(&C)"
        '
        'MenuItemFind2
        '
        Me.MenuItemFind2.Index = 2
        Me.MenuItemFind2.Text = "問題番号で検索(&Q)"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 4
        Me.MenuItem12.Text = "-"
        '
        'MenuFileInfo
        '
        Me.MenuFileInfo.Index = 5
        Me.MenuFileInfo.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.MenuFileInfo.Text = "あさもぎファイル情報(&A)"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuOpenDic, Me.MenuGraph, Me.MenuItemHTML, Me.MenuItem3, Me.MenuOption})
        Me.MenuItem9.Text = "ツール(&T)"
        '
        'MenuOpenDic
        '
        Me.MenuOpenDic.Index = 0
        Me.MenuOpenDic.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftD
        Me.MenuOpenDic.Text = "クイズ辞書を開く(&D)"
        '
        'MenuGraph
        '
        Me.MenuGraph.Index = 1
        Me.MenuGraph.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.MenuGraph.Text = "正解率グラフ(&G)"
        '
        'MenuItemHTML
        '
        Me.MenuItemHTML.Index = 2
        Me.MenuItemHTML.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftO
        Me.MenuItemHTML.Text = "解答結果のHTML出力(&O)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'MenuOption
        '
        Me.MenuOption.Index = 4
        Me.MenuOption.Text = "アプリケーションの設定(&S)"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelp, Me.MenuVersion})
        Me.MenuItem14.Text = "ヘルプ(&H)"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 0
        Me.MenuHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MenuHelp.Text = "使い方(&H)"
        '
        'MenuVersion
        '
        Me.MenuVersion.Index = 1
        Me.MenuVersion.Text = "バージョン情報(&V)"
        '
        'ImageCheck
        '
        Me.ImageCheck.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageCheck.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCheck.ImageStream = CType(resources.GetObject("ImageCheck.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageCheck.TransparentColor = System.Drawing.Color.Transparent
        '
        'TextGroup
        '
        Me.TextGroup.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TextGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelMark})
        Me.TextGroup.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextGroup.Location = New System.Drawing.Point(0, 104)
        Me.TextGroup.Name = "TextGroup"
        Me.TextGroup.Size = New System.Drawing.Size(888, 208)
        Me.TextGroup.TabIndex = 2
        Me.TextGroup.TabStop = False
        Me.TextGroup.Text = "解答欄"
        '
        'LabelMark
        '
        Me.LabelMark.Font = New System.Drawing.Font("MS UI Gothic", 129.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMark.ForeColor = System.Drawing.Color.Red
        Me.LabelMark.Location = New System.Drawing.Point(16, 32)
        Me.LabelMark.Name = "LabelMark"
        Me.LabelMark.Size = New System.Drawing.Size(856, 174)
        Me.LabelMark.TabIndex = 14
        Me.LabelMark.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelMark.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'OptionList
        '
        Me.OptionList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionList.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OptionList.LargeImageList = Me.OptionImageList
        Me.OptionList.Location = New System.Drawing.Point(734, 40)
        Me.OptionList.MultiSelect = False
        Me.OptionList.Name = "OptionList"
        Me.OptionList.Size = New System.Drawing.Size(144, 64)
        Me.OptionList.TabIndex = 9
        '
        'OptionImageList
        '
        Me.OptionImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.OptionImageList.ImageSize = New System.Drawing.Size(70, 70)
        Me.OptionImageList.ImageStream = CType(resources.GetObject("OptionImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.OptionImageList.TransparentColor = System.Drawing.Color.White
        '
        'LabelRe
        '
        Me.LabelRe.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelRe.ForeColor = System.Drawing.Color.Red
        Me.LabelRe.Location = New System.Drawing.Point(664, 8)
        Me.LabelRe.Name = "LabelRe"
        Me.LabelRe.Size = New System.Drawing.Size(216, 24)
        Me.LabelRe.TabIndex = 10
        Me.LabelRe.Text = "再挑戦"
        Me.LabelRe.Visible = False
        '
        'TimerPic
        '
        Me.TimerPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TimerPic.Image = CType(resources.GetObject("TimerPic.Image"), System.Drawing.Bitmap)
        Me.TimerPic.Location = New System.Drawing.Point(8, 320)
        Me.TimerPic.Name = "TimerPic"
        Me.TimerPic.Size = New System.Drawing.Size(32, 40)
        Me.TimerPic.TabIndex = 11
        Me.TimerPic.TabStop = False
        Me.TimerPic.Visible = False
        '
        'TimeBar
        '
        Me.TimeBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeBar.Location = New System.Drawing.Point(48, 328)
        Me.TimeBar.Maximum = 60
        Me.TimeBar.Name = "TimeBar"
        Me.TimeBar.Size = New System.Drawing.Size(728, 24)
        Me.TimeBar.Step = 1
        Me.TimeBar.TabIndex = 12
        Me.TimeBar.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LblTimeOut
        '
        Me.LblTimeOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTimeOut.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTimeOut.ForeColor = System.Drawing.Color.Red
        Me.LblTimeOut.Location = New System.Drawing.Point(784, 328)
        Me.LblTimeOut.Name = "LblTimeOut"
        Me.LblTimeOut.Size = New System.Drawing.Size(96, 24)
        Me.LblTimeOut.TabIndex = 13
        Me.LblTimeOut.Text = "時間切れ"
        Me.LblTimeOut.Visible = False
        '
        'TimerMark
        '
        Me.TimerMark.Interval = 2000
        '
        'OpenDataFile
        '
        Me.OpenDataFile.Filter = "あさもぎ挑戦データファイル(*.amcd)|*.amcd"
        '
        'SaveDataFile
        '
        Me.SaveDataFile.FileName = "Default"
        Me.SaveDataFile.Filter = "あさもぎ挑戦データファイル(*.amcd)|*.amcd"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Enabled = False
        Me.ToolBarButton9.ImageIndex = 9
        Me.ToolBarButton9.ToolTipText = "問題の検索"
        '
        'FormMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(9, 19)
        Me.ClientSize = New System.Drawing.Size(882, 441)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTimeOut, Me.TimeBar, Me.TimerPic, Me.LabelRe, Me.OptionList, Me.ToolBar1, Me.RichTextBox1, Me.LabelNum, Me.TextGroup})
        Me.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(890, 430)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "あさもぎ"
        Me.TextGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
