' Runs the main quiz window. It reads a quiz file or a saved-progress file from the command line,
' builds each question's answer controls at run time, grades the answers and records the first
' score for each question. ClearControl empties the layout, and ComboBox, TextBox or Button then
' fill up to twelve slots (or four option buttons) inside TextGroup, with TFLbl marks beside them
' that Check sets to right or wrong. YesOrNoCheck and MixButtons_Click grade and write into the
' shared UserAnswer array. Progress is stored as a sequential text file that DataSave writes and
' DataOpen and FormMain_Load read, in one fixed field order. Window size and position come from
' the current user's registry on load, and the form's close event is routed through Ending, which
' writes them back.
Imports Microsoft.Win32
Imports Microsoft.DirectX
Imports Microsoft.DirectX.AudioVideoPlayback

Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer controls exist only after InitializeComponent, so any setup that touches them must
    ''' come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()


        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitComponent() 呼び出しの後に追加します。

    End Sub


    ''' <summary>
    ''' Slots 0 to 11 hold the run-time answer controls for up to twelve items. The layout functions
    ''' fill them by index, so an index also fixes the control's grid cell, and ClearControl
    ''' disposes them.
    ''' </summary>
    Public TBox(11) As TextBox
    Public CBox(11) As ComboBox
    ''' <summary>
    ''' Four option buttons for picture questions. Button ties Btn(I) to option I + 1 through its
    ''' TabIndex, whatever its shuffled row on screen.
    ''' </summary>
    Public Btn(3) As Button
    ''' <summary>
    ''' TFLbl holds each slot's right/wrong mark, which Check sets. ListLbl holds the item's
    ''' AnswerMark text and is created only by the combo and text layouts.
    ''' </summary>
    Public TFLbl(11) As Label, ListLbl(11) As Label
    Public ModeText As Boolean
    ''' <summary>
    ''' Shared instance used when a quiz is opened from the menu or toolbar. Navigation and loading
    ''' code in this form creates its own ClassSystem objects instead.
    ''' </summary>
    Public ClassSystem As New ClassSystem
    ''' <summary>
    ''' Each flag is True while the matching window opened from OptionList is up, so a second click
    ''' activates that window instead of opening another one. ClearControl closes the windows and
    ''' clears the flags.
    ''' </summary>
    Public PictureOpen, VideoOpen, SoundOpen, SentenceOpen As Boolean
    Public FPicture, FVideo, FSound, FSentence As Form

    ''' <summary>
    ''' Tears down the current question before a new layout is built: it disposes every dynamic
    ''' control and closes the picture, video, sound, sentence and explanation windows. Each group
    ''' has its own Try. If one group throws, for example on a slot that a smaller layout never
    ''' filled, only that group's loop stops, and the later groups and windows are still handled.
    ''' </summary>
    Public Function ClearControl()
        Try
            Dim I As Byte
            For I = 0 To 11
                TBox(I).Dispose()
            Next
        Catch
        End Try
        Try
            Dim I As Byte
            For I = 0 To 11
                CBox(I).Dispose()
            Next
        Catch
        End Try
        Try
            Dim I As Byte
            For I = 0 To 3
                Btn(I).Dispose()
            Next
        Catch
        End Try
        Try
            Dim I As Byte
            For I = 0 To 11
                TFLbl(I).Dispose()
            Next
        Catch
        End Try
        Try
            Dim I As Byte
            For I = 0 To 11
                ListLbl(I).Dispose()
            Next
        Catch
        End Try
        ' Each open flag is cleared only after Close returns. If the form reference is Nothing,
        ' Close throws and the flag keeps its value.
        Try
            FPicture.Close()
            PictureOpen = False
        Catch
        End Try
        Try
            FVideo.Close()
            VideoOpen = False
        Catch
        End Try
        Try
            FSound.Close()
            SoundOpen = False
        Catch
        End Try
        Try
            FSentence.Close()
            SentenceOpen = False
        Catch
        End Try
        Try
            FExplain.Close()
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Places slot i's mark label and item-mark label on a two-column grid: row i \ 2 and column i
    ''' Mod 2, with rows 40 pixels apart starting at 40 and columns 436 pixels apart. For i = 3: Top
    ''' = 40 * (1 + 1) = 80, the mark is at Left 16 + 436 = 452, the item mark at 56 + 436 = 492,
    ''' and the caller's combo or text box at 88 + 436 = 524.
    ''' </summary>
    Public Function SettingLbl(ByVal i As Byte)
        Dim NewLbl1 As New Label, NewLbl2 As New Label
        With NewLbl1
            .Width = 32 : .Height = 32
            .Top = 40 * (i \ 2 + 1)
            .Left = 16 + 436 * (i Mod 2)
            .BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End With
        TFLbl(i) = NewLbl1
        TextGroup.Controls.Add(NewLbl1)
        With NewLbl2
            .Width = 32 : .Height = 30
            .Top = 40 * (i \ 2 + 1)
            .Left = 56 + 436 * (i Mod 2)
            .Font = New Font("MS UI Gothic", 20.25!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            ' AnswerMark(i) supplies the item's label text for slot i.
            .Text = AnswerMark(i)
        End With
        ListLbl(i) = NewLbl2
        TextGroup.Controls.Add(NewLbl2)
    End Function

    ''' <summary>
    ''' Builds num drop-down answer boxes after clearing the previous layout. num is expected to be
    ''' 1 to 12, since the slots run from 0 to 11.
    ''' </summary>
    Public Function ComboBox(ByVal num As Byte)
        Call ClearControl()
        Dim I As Byte
        For I = 0 To num - 1
            Dim NewCombo As New ComboBox
            With NewCombo
                .Width = 340 : .Height = 35
                .Top = 40 * (I \ 2 + 1)
                .Left = 88 + 436 * (I Mod 2)
                ' DropDownList stops free typing, so an answer can only be one of the listed
                ' items.
                .DropDownStyle = ComboBoxStyle.DropDownList
                .MaxDropDownItems = 5
                ' TabIndex 0 marks the box as not yet graded. MixCombo_TextChanged leaves the box
                ' alone until YesOrNoCheck gives it a 1-based number.
                .TabIndex = 0
            End With
            CBox(I) = NewCombo
            ' Both handlers are attached to SelectedIndexChanged and run in the order added: first
            ' the tooltip shows the picked text, then MixCombo_TextChanged may put a graded box
            ' back to its answer.
            AddHandler NewCombo.SelectedIndexChanged, AddressOf MixCombo_SelectedIndexChanged
            AddHandler NewCombo.SelectedIndexChanged, AddressOf MixCombo_TextChanged
            TextGroup.Controls.Add(NewCombo)
            Call SettingLbl(I)
        Next
    End Function

    ''' <summary>
    ''' Uses the same grid as ComboBox but with free-text boxes; YesOrNoCheck makes them read-only
    ''' after grading.
    ''' </summary>
    Public Function TextBox(ByVal num As Byte)
        Call ClearControl()
        Dim I As Byte
        For I = 0 To num - 1
            Dim NewText As New TextBox
            With NewText
                .Width = 340 : .Height = 35
                .Top = 40 * (I \ 2 + 1)
                .Left = 88 + 436 * (I Mod 2)
            End With
            TBox(I) = NewText
            TextGroup.Controls.Add(NewText)
            Call SettingLbl(I)
        Next
    End Function

    Public Function Button(ByVal num As Byte, ByVal random As Boolean)
        Call ClearControl()
        Dim ByteArray(num - 1) As Byte, Rnd1, Rnd2, Dmy As Byte, I As Byte
        For I = 0 To num - 1
            ByteArray(I) = I
        Next
        If random = True Then
            ' Randomize seeds Rnd from the system timer, so the order differs between runs.
            Randomize()
            For I = 0 To 100
                ' Rnd returns a value below 1, so Int(Rnd() * num) falls in 0 to num - 1 and is a
                ' valid ByteArray index.
                Rnd1 = Int(Rnd() * num)
                Rnd2 = Int(Rnd() * num)
                Dmy = ByteArray(Rnd1) : ByteArray(Rnd1) = ByteArray(Rnd2) : ByteArray(Rnd2) = Dmy
            Next
        End If
        For I = 0 To num - 1
            Dim NewBtn As New Button, NewLbl As New Label
            With NewBtn
                .Top = 40 * (ByteArray(I) + 1)
                .Left = 56
                .Width = 820
                .Height = 36
                .TabIndex = I + 1
                .FlatStyle = Windows.Forms.FlatStyle.System
            End With
            Btn(I) = NewBtn
            AddHandler NewBtn.Click, AddressOf MixButtons_Click
            TextGroup.Controls.Add(NewBtn)
            ' The mark label takes the button's shuffled row, so Check marks the option next to
            ' where it is actually drawn.
            With NewLbl
                .Width = 32 : .Height = 32
                .Top = 40 * (ByteArray(I) + 1)
                .Left = 16
                .BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            End With
            TFLbl(I) = NewLbl
            TextGroup.Controls.Add(NewLbl)
        Next
    End Function

    ''' <summary>
    ''' Marks slot kind with the first ImageCheck picture for right and the second for wrong. kind
    ''' is the 0-based slot index, so callers that hold 1-based numbers pass them minus one.
    ''' </summary>
    Private Function Check(ByVal kind As Byte, ByVal TrueThing As Boolean)
        If TrueThing = True Then
            TFLbl(kind).Image = ImageCheck.Images(0)
        Else
            TFLbl(kind).Image = ImageCheck.Images(1)
        End If
    End Function

    ''' <summary>
    ''' Clears all twelve marks; it needs every TFLbl slot filled.
    ''' </summary>
    Private Function ResetCheck()
        Dim I As Byte
        For I = 0 To 11
            TFLbl(I).Image = Nothing
        Next
    End Function

    ''' <summary>
    ''' Switches all twelve slots between text and combo entry, records the mode in ModeText, then
    ''' empties every box and combo list. It needs all twelve TBox and CBox slots filled.
    ''' </summary>
    Private Function TextMode(ByVal mode As Boolean)
        ModeText = mode
        If mode = True Then
            Dim I As Byte
            For I = 0 To 11
                TBox(I).Visible = True : CBox(I).Visible = False
            Next
        Else
            Dim I As Byte
            For I = 0 To 11
                TBox(I).Visible = False : CBox(I).Visible = True
            Next
        End If
        Dim J As Byte
        For J = 0 To 11
            TBox(J).Text = Nothing : CBox(J).Text = Nothing
            CBox(J).Items.Clear()
        Next
    End Function

    ''' <summary>
    ''' Makes the question text 584 pixels wide when see is True and 884 pixels otherwise.
    ''' </summary>
    Private Function Picture(ByVal see As Boolean, ByVal file As String)
        If see = True Then
            RichTextBox1.Width = 584
        Else
            RichTextBox1.Width = 884
        End If
    End Function

    ''' <summary>
    ''' Restores the window, then scans the command line for a quiz file or a saved-progress file
    ''' and starts it. The first argument with the quiz extension is read and ends the scan. A
    ''' progress file that loads, or that stops on a missing quiz or a changed question count,
    ''' returns from the handler at once, so QuizStart and the hiding of FStart below do not run on
    ''' that path. Each argument has its own Try, so a failure on one moves on to the next.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim refMain As RegistryKey, MainWidth, MainHeight As Integer
        ' CreateSubKey opens the key, or creates it on first run. The defaults, 900 by 710 at 0,
        ' 0, apply when the values are absent.
        refMain = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\Size")
        MainWidth = CInt(refMain.GetValue("Width", 900))
        MainHeight = CInt(refMain.GetValue("Height", 710))
        refMain.Close()
        refMain = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\Location")
        Me.Top = CInt(refMain.GetValue("Top", 0))
        Me.Left = CInt(refMain.GetValue("Left", 0))
        refMain.Close()
        Me.Width = MainWidth
        Me.Height = MainHeight
        RichTextBox1.Font = QuestionFont
        ' FMain is set only while it is still Nothing, so code that reaches the main form through
        ' FMain gets this instance.
        If FMain Is Nothing Then FMain = Me
        ' The first element is the program's own path, which fails both extension checks and is
        ' passed over.
        Dim CommandArgs() As String = Environment.GetCommandLineArgs()
        Dim Arg As String, GFile As String
        For Each Arg In CommandArgs
            Try
                GFile = Microsoft.VisualBasic.Right(Arg, 4)
                ' Letter-by-letter test for an argument whose last four characters are the quiz
                ' extension in any letter case.
                If Mid(GFile, 1, 1) = "." _
                And (Mid(GFile, 2, 1) = "A" Or Mid(GFile, 2, 1) = "a") _
                And (Mid(GFile, 3, 1) = "M" Or Mid(GFile, 3, 1) = "m") _
                And (Mid(GFile, 4, 1) = "Q" Or Mid(GFile, 4, 1) = "q") Then
                    AMFile = Arg
                    Dim I, J As Integer
                    J = InStr(J + 1, AMFile, IO.Path.DirectorySeparatorChar)
                    Do Until J = 0
                        I = J
                        J = InStr(J + 1, AMFile, IO.Path.DirectorySeparatorChar)
                    Loop
                    RightFileName = Mid(AMFile, I + 1, Len(AMFile) - I)
                    Dim Xml As New ClassXML
                    Try
                        With Xml
                            Info_Title = .Info("title")
                            Info_Genre = .Info("genre")
                            Info_Number = .Info("number")
                            Info_Copyright = .Info("copyright")
                            Info_Author = .Info("author")
                            Info_Trademark = .Info("trademark")
                            Info_Comment = .Info("comment")
                            Setting_Dictionary = .Setting("dictionary")
                            Setting_Setfile = .Setting("setfile")
                            ' Mode stays 0 unless the setting is exactly standard, which gives 1.
                            Setting_Mode = 0
                            Dim mode As String = .Setting("mode")
                            If mode = "standard" Then Setting_Mode = 1
                            ' An empty setfile setting means a folder beside the quiz, named after
                            ' the file without its four-character extension; otherwise the setting
                            ' names a folder in the quiz's own directory. For C:\q\a.amq the
                            ' default gives C:\q\a.f iles\ without the space, that is C:\q\ + a +
                            ' .files\.
                            If Setting_Setfile = "" Then
                                Setting_Setfile = Microsoft.VisualBasic.Left(AMFile, Len(AMFile) - Len(RightFileName)) + Microsoft.VisualBasic.Left(RightFileName, Len(RightFileName) - 4) + ".files\"
                            Else
                                Setting_Setfile = Microsoft.VisualBasic.Left(AMFile, Len(AMFile) - Len(RightFileName)) + Setting_Setfile + "\"
                            End If
                            ' The dictionary button is enabled only when a dictionary is named.
                            ' Grading and both navigation buttons start disabled here.
                            If Not Setting_Dictionary = "" Then
                                ToolBarButton3.Enabled = True
                            Else
                                ToolBarButton3.Enabled = False
                            End If
                            ToolBarButton4.Enabled = False
                            ToolBarButton5.Enabled = False
                            ToolBarButton6.Enabled = False
                            Dim L As Short
                            ' Counts questions by probing ques1/t, ques2/t and so on. The first
                            ' empty text at L gives QuizAmount = L - 1, so if ques4/t is the first
                            ' empty one there are 3 questions. If none of the 1000 is empty,
                            ' QuizAmount is left as it was.
                            For L = 1 To 1000
                                Dim Q As String = .Quiz("ques" & L & "/t")
                                If Q = "" Then QuizAmount = L - 1 : Exit For
                            Next
                        End With
                    Catch
                        ' Any failure while reading the quiz file shows this message, unless
                        ' PassCancel is set, and then stops the whole program with End.
                        If Not PassCancel Then MsgBox("あさもぎファイルを開くのに失敗しました。このファイルは、正式なあさもぎファイルでない可能性があります。", MsgBoxStyle.Critical)
                        End
                    End Try
                    ' The window title uses the quiz title first, else the bare file name, else
                    ' the program name alone; the other title blocks in this form follow the same
                    ' order.
                    If Not Info_Title = "" Then
                        Me.Text = Info_Title & " - あさもぎ"
                    ElseIf RightFileName = "" Then
                        Me.Text = "あさもぎ"
                    Else
                        Me.Text = RightFileName & " - あさもぎ"
                    End If
                    Exit For
                End If
                ' Same test for the progress file's five-character extension.
                GFile = Microsoft.VisualBasic.Right(Arg, 5)
                If Mid(GFile, 1, 1) = "." _
                And (Mid(GFile, 2, 1) = "A" Or Mid(GFile, 2, 1) = "a") _
                And (Mid(GFile, 3, 1) = "M" Or Mid(GFile, 3, 1) = "m") _
                And (Mid(GFile, 4, 1) = "C" Or Mid(GFile, 4, 1) = "c") _
                And (Mid(GFile, 5, 1) = "D" Or Mid(GFile, 5, 1) = "d") Then
                    Dim DataPath As String = Arg
                    ' FreeFile gives an unused file number for the sequential file functions
                    ' below.
                    Dim FreeNum As Integer = FreeFile()
                    Try
                        Dim I, J, SavedPlayNumber, SavedOrder(), SavedAmount As Short, SavedAnswers(,) As Byte, QuizPath As String
                        ' Fields are read in the order DataSave writes them: quiz path, question
                        ' count, that many order entries, current question number, then two values
                        ' per question.
                        FileOpen(FreeNum, DataPath, OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
                        Input(FreeNum, QuizPath)
                        ' When Dir finds no match for the quiz path, the load stops, the file is
                        ' closed and the handler returns.
                        If Dir(QuizPath) = "" Then
                            MsgBox("実行するクイズファイルが見つかりません。", MsgBoxStyle.Critical)
                            FileClose(FreeNum)
                            Exit Sub
                        End If
                        Input(FreeNum, SavedAmount)
                        ReDim SavedOrder(SavedAmount - 1)
                        For I = 0 To SavedAmount - 1
                            Input(FreeNum, SavedOrder(I))
                        Next
                        Input(FreeNum, SavedPlayNumber)
                        ReDim SavedAnswers(SavedAmount - 1, 1)
                        For I = 0 To SavedAmount - 1
                            For J = 0 To 1
                                Input(FreeNum, SavedAnswers(I, J))
                            Next
                        Next
                        FileClose(FreeNum)
                        PlayNumber = SavedPlayNumber
                        AMFile = QuizPath
                        ' This local ClassSystem shadows the form's field for the rest of the
                        ' block.
                        Dim ClassSystem As New ClassSystem
                        ClassSystem.NewQuizSetting()
                        ' The saved answers fit only if the quiz still has the same number of
                        ' questions. QuizAmount is compared as it stands after NewQuizSetting
                        ' returns.
                        If QuizAmount = SavedAmount Then
                            Call ClearControl()
                            ReDim UserAnswer(QuizAmount - 1, 1)
                            ' The saved arrays replace the freshly sized UserAnswer. QuizSetting
                            ' is then given the 0-based index of the saved 1-based PlayNumber.
                            Order = SavedOrder : UserAnswer = SavedAnswers
                            ClassSystem.QuizSetting(PlayNumber - 1)
                            ToolBarButton7.Enabled = True
                            ToolBarButton8.Enabled = True
                            ToolBarButton9.Enabled = True
                            ' Keeping the progress-file path lets a later plain save write back to
                            ' it without asking.
                            FilePath = DataPath
                        Else
                            MsgBox("実行しようとしているクイズの問題数が変更されています。実行することができません。", MsgBoxStyle.Critical)
                            Exit Sub
                        End If
                        If Not Info_Title = "" Then
                            Me.Text = Info_Title & " - あさもぎ"
                        ElseIf RightFileName = "" Then
                            Me.Text = "あさもぎ"
                        Else
                            Me.Text = RightFileName & " - あさもぎ"
                        End If
                        Exit Sub
                    Catch ex As Exception
                        FileClose(FreeNum)
                        MsgBox("予期せぬエラーにより、ファイルの実行に失敗しました。" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Catch
            End Try
        Next
        ' When a quiz path was found, the quiz is started; in both cases the start window is then
        ' hidden.
        If Not AMFile = "" Then
            Dim ClassSystem As New ClassSystem
            ClassSystem.QuizStart()
        End If
        FStart.Hide()
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks, each playing a sound first. PlayNumber is 1-based, so previous
    ''' and next shift it by one and pass PlayNumber - 1 to QuizSetting.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button Is ToolBarButton1 Then        'あさもぎファイルを開く
            Call SoundStart("Click.wav")
            ' DataSaveSetting returns True when the user cancels the save dialog or the save fails,
            ' so the file is then not opened.
            If ChangeData = True Then
                Dim ret As DialogResult = MsgBox("変更された挑戦データを保存しますか。", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                If ret = DialogResult.Cancel Then
                    Exit Sub
                ElseIf ret = DialogResult.Yes Then
                    If DataSaveSetting() = True Then Exit Sub
                End If
            End If
            ClassSystem.QFileOpen()
            If Not Info_Title = "" Then
                Me.Text = Info_Title & " - あさもぎ"
            ElseIf RightFileName = "" Then
                Me.Text = "あさもぎ"
            Else
                Me.Text = RightFileName & " - あさもぎ"
            End If
            ' Opening a quiz forgets the progress-file path, so the next save asks for a new one.
            FilePath = ""
        ElseIf e.Button Is ToolBarButton2 Then        '使い方
            Call SoundStart("Click.wav")
            Call Help()
        ElseIf e.Button Is ToolBarButton3 Then        'クイズ辞書を開く
            Call SoundStart("Click.wav")
            Call Dictionary()
        ElseIf e.Button Is ToolBarButton4 Then        '採点
            Call SoundStart("Check.wav")
            Call YesOrNoCheck()
        ElseIf e.Button Is ToolBarButton5 Then        '前の問題へ
            Call SoundStart("Click.wav")
            PlayNumber -= 1S
            Dim ClassSystem As New ClassSystem
            ClassSystem.QuizSetting(PlayNumber - 1)
        ElseIf e.Button Is ToolBarButton6 Then        '次の問題へ
            Call SoundStart("Click.wav")
            PlayNumber += 1S
            Dim ClassSystem As New ClassSystem
            ClassSystem.QuizSetting(PlayNumber - 1)
        ElseIf e.Button Is ToolBarButton7 Then        '結果のHTML出力
            Call SoundStart("Click.wav")
            Dim FormHTML As New FormHTML
            FormHTML.ShowDialog()
        ElseIf e.Button Is ToolBarButton8 Then        '正解率のグラフ表示
            Call SoundStart("Click.wav")
            Dim FormGraph As New FormGraph
            FormGraph.ShowDialog()
        ElseIf e.Button Is ToolBarButton9 Then        '問題の検索
            Call SoundStart("Click.wav")
            Dim FormSearchStart As New FormSearch
            FormSearchStart.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Menu twin of the open button, with the same save prompt and title update but no click sound.
    ''' </summary>
    Private Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        If ChangeData = True Then
            Dim ret As DialogResult = MsgBox("変更された挑戦データを保存しますか。", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If ret = DialogResult.Cancel Then
                Exit Sub
            ElseIf ret = DialogResult.Yes Then
                If DataSaveSetting() = True Then Exit Sub
            End If
        End If
        ClassSystem.QFileOpen()
        If Not Info_Title = "" Then
            Me.Text = Info_Title & " - あさもぎ"
        ElseIf RightFileName = "" Then
            Me.Text = "あさもぎ"
        Else
            Me.Text = RightFileName & " - あさもぎ"
        End If
        FilePath = ""
    End Sub

    Private Sub MenuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEnd.Click
        Ending()
    End Sub

    Private Sub MenuFileInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileInfo.Click
        Dim FormFileInfo As New FormFileInfo
        FormFileInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' The close is always cancelled here. Ending either stops the process or, when the save prompt
    ''' is cancelled or the save fails, returns and leaves the window open.
    ''' </summary>
    Private Sub FormMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Call Ending()
    End Sub

    ''' <summary>
    ''' Offers to save changed progress, stores the window bounds in the registry, then stops the
    ''' program with End.
    ''' </summary>
    Private Sub Ending()
        If ChangeData = True Then
            Dim ret As DialogResult = MsgBox("変更された挑戦データを保存しますか。", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If ret = DialogResult.Cancel Then
                Exit Sub
            ElseIf ret = DialogResult.Yes Then
                If DataSaveSetting() = True Then Exit Sub
            End If
        End If
        ' Restoring the Normal state first makes Width, Height, Top and Left the normal bounds
        ' rather than maximized or minimized ones, which FormMain_Load then restores.
        Me.WindowState = Windows.Forms.FormWindowState.Normal
        Dim RefMain As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\Size")
        RefMain.SetValue("Width", Me.Width)
        RefMain.SetValue("Height", Me.Height)
        RefMain.Close()
        RefMain = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\Location")
        RefMain.SetValue("Top", Me.Top)
        RefMain.SetValue("Left", Me.Left)
        RefMain.Close()
        End
    End Sub

    Private Sub MenuVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVersion.Click
        Dim FormVersion As New FormVersion
        FormVersion.ShowDialog()
    End Sub

    Private Sub MenuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopy.Click
        Windows.Forms.Clipboard.SetDataObject(RichTextBox1.SelectedText)
    End Sub

    ''' <summary>
    ''' Sets the selection back to white. ORing in Regular, which is zero, gives the selection the
    ''' base font's own style, dropping the Italic that MenuEm adds.
    ''' </summary>
    Private Sub MenuClearEm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuClearEm.Click
        RichTextBox1.SelectionColor = Color.White
        RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, RichTextBox1.Font.Style Or FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Highlights the selection in yellow italic by adding Italic to the box's base font style.
    ''' </summary>
    Private Sub MenuEm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEm.Click
        RichTextBox1.SelectionColor = Color.Yellow
        RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, RichTextBox1.Font.Style Or FontStyle.Italic)
    End Sub

    Private Sub MenuAllCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAllCopy.Click
        Windows.Forms.Clipboard.SetDataObject(RichTextBox1.Text)
    End Sub

    ''' <summary>
    ''' Grades the current question by its Type: 0 for drop-down items, 1 for typed items, 2 for
    ''' picture options. Check marks each slot, RightCount counts right items and ItemCount counts
    ''' graded items, giving the score Int(100 * RightCount / ItemCount); 2 of 3 gives Int(66.66) =
    ''' 66 points. ChangeData is set so that leaving prompts to save, the time limit is stopped and
    ''' the explanation is offered.
    ''' </summary>
    Private Sub YesOrNoCheck()
        ChangeData = True
        Dim I, J, RightCount, ItemCount As Byte, UserText, TipText As String, UnitBoxes() As Byte, UnitAnswers() As String, UnitBox As Byte, InUnit As Boolean
        RightCount = 0 : ItemCount = 0
        Select Case Type
            Case 0    'リストだとき
                ItemCount = ComboBox_Num
                Try
                    ' Without a unit, every box must equal its own first answer exactly. A wrong
                    ' box turns red and shows that answer, and the user's text goes to the
                    ' tooltip.
                    If UnitMode = False Then  '単元指定なし
                        For I = 0 To ComboBox_Num - 1
                            UserText = CBox(I).Text
                            If CBox(I).Text = TBAnswers(I, 0) Then
                                Call Check(I, True) : RightCount += 1
                            Else
                                Call Check(I, False) : CBox(I).ForeColor = Color.Red : CBox(I).Text = TBAnswers(I, 0)
                            End If
                            ' A nonzero TabIndex marks the box as graded, so MixCombo_TextChanged
                            ' now puts any new pick back to the answer shown.
                            CBox(I).TabIndex = I + 1
                            TipText = "<あなたの答え>" & ControlChars.Cr & "｢" & UserText & "｣"
                            ToolTip1.SetToolTip(CBox(I), TipText)
                        Next
                    Else  '単元指定あり
                        ' QuizUnit's length is the number of boxes in the unit. Unit(I), read as a
                        ' number, gives the I-th box's 1-based number, and that box's first answer
                        ' goes into the pool UnitAnswers.
                        ReDim UnitAnswers(Len(QuizUnit) - 1), UnitBoxes(Len(QuizUnit) - 1)
                        For I = 0 To Len(QuizUnit) - 1
                            UnitAnswers(I) = TBAnswers(CInt(Val(Unit(I))) - 1, 0)
                            UnitBoxes(I) = CByte(Val(Unit(I)))
                        Next
                        ' Boxes outside the unit are graded one by one, as in the case without a
                        ' unit.
                        For I = 0 To ComboBox_Num - 1
                            InUnit = False
                            For Each UnitBox In UnitBoxes
                                If I + 1 = UnitBox Then InUnit = True : Exit For
                            Next
                            If InUnit = False Then
                                UserText = CBox(I).Text
                                If CBox(I).Text = TBAnswers(I, 0) Then
                                    Call Check(I, True) : RightCount += 1
                                Else
                                    Call Check(I, False) : CBox(I).ForeColor = Color.Red : CBox(I).Text = TBAnswers(I, 0)
                                End If
                                CBox(I).TabIndex = I + 1
                                TipText = "<あなたの答え>" & ControlChars.Cr & "｢" & UserText & "｣"
                                ToolTip1.SetToolTip(CBox(I), TipText)
                            End If
                        Next
                        ' Positions listed in the unit (1-based, one per character of QuizUnit)
                        ' accept their answers in any order. Each typed answer is matched against
                        ' the pool in UnitAnswers, and a matched pool entry is blanked so it counts
                        ' only once. For example, with a pool of "A","B", two boxes both holding "A"
                        ' score 1, not 2.
                        For I = 0 To Len(QuizUnit) - 1
                            For J = 0 To Len(QuizUnit) - 1
                                ' An empty box never matches, so an empty box cannot claim an
                                ' entry that an earlier match has already blanked.
                                If CBox(UnitBoxes(I) - 1).Text = UnitAnswers(J) And Not CBox(UnitBoxes(I) - 1).Text = "" Then
                                    ' GoTo skips the wrong mark below once a match is found.
                                    Call Check(UnitBoxes(I) - 1, True) : RightCount += 1 : UnitAnswers(J) = "" : GoTo JumpHere
                                End If
                            Next
                            Call Check(UnitBoxes(I) - 1, False) : CBox(UnitBoxes(I) - 1).ForeColor = Color.Red
JumpHere:               Next
                        ' Only when every box has taken its own answer from the pool are the wrong
                        ' (red) boxes given what is left, so a right box later in the unit never
                        ' finds its answer already handed to a wrong one.
                        For I = 0 To Len(QuizUnit) - 1
                            UserText = CBox(UnitBoxes(I) - 1).Text
                            If CBox(UnitBoxes(I) - 1).ForeColor = Color.Red Then
                                ' The pool entry handed over is blanked, so the next wrong box is
                                ' shown a different remaining answer.
                                For J = 0 To Len(QuizUnit) - 1
                                    If Not UnitAnswers(J) = "" Then
                                        CBox(UnitBoxes(I) - 1).Text = UnitAnswers(J) : UnitAnswers(J) = "" : Exit For
                                    End If
                                Next
                            End If
                            ' Unit boxes take their own 1-based number as TabIndex, which also
                            ' marks them as graded.
                            CBox(UnitBoxes(I) - 1).TabIndex = UnitBoxes(I)
                            TipText = "<あなたの答え>" & ControlChars.Cr & "｢" & UserText & "｣"
                            TipText = TipText & ControlChars.Cr & ControlChars.Cr & "順不同の問題です。"
                            ToolTip1.SetToolTip(CBox(UnitBoxes(I) - 1), TipText)
                        Next
                    End If
                Catch
                End Try
                RichTextBox1.Focus()
            Case 1    '入力だとき
                ItemCount = TextBox_Num
                Try
                    ' A typed answer is right when it equals any of up to ten accepted answers,
                    ' TBAnswers(I, 0) to TBAnswers(I, 9); empty text never counts. A wrong box
                    ' turns red and shows the first accepted answer.
                    For I = 0 To TextBox_Num - 1
                        UserText = TBox(I).Text
                        ' The inner Try lets a failed comparison fall through to JumpPoint, so the
                        ' box is still locked and given its tooltip.
                        Try
                            For J = 0 To 9
                                If TBox(I).Text = TBAnswers(I, J) And Not TBox(I).Text = "" Then
                                    Call Check(I, True) : RightCount += 1 : GoTo JumpPoint
                                End If
                            Next
                            Call Check(I, False) : TBox(I).ForeColor = Color.Red : TBox(I).Text = TBAnswers(I, 0)

                        Catch
                        End Try
' Every typed box becomes read-only after grading, whether right or wrong.
JumpPoint:              TBox(I).BackColor = Color.White : TBox(I).ReadOnly = True
                        TipText = "<<<解答>>>"
                        ' The tooltip lists the accepted answers up to the first empty one, then
                        ' what was typed.
                        For J = 0 To 9
                            If TBAnswers(I, J) = "" Then Exit For
                            TipText = TipText & ControlChars.Cr & "｢" & TBAnswers(I, J) & "｣"
                        Next
                        TipText = TipText & ControlChars.Cr & ControlChars.Cr & "<あなたの答え>" & ControlChars.Cr & "｢" & UserText & "｣"
                        ToolTip1.SetToolTip(TBox(I), TipText)
                    Next
                Catch
                End Try
            Case 2    '画像だとき
                Try
                    ' Grading a picture question here means no option was clicked. All four
                    ' options are disabled and marked wrong, then the right one is marked again,
                    ' and the score is 0 of 1.
                    For I = 0 To 3
                        Btn(I).Enabled = False
                        Call Check(I, False)
                    Next
                Catch
                End Try
                Call Check(AnswerNumber - 1, True)
                RightCount = 0 : ItemCount = 1
        End Select
        FMain.ToolBarButton4.Enabled = False
        TimerMark.Enabled = True
        LabelMark.Text = Int(100 * (RightCount / ItemCount)) & " 点"
        LabelMark.Visible = True
        ' Only the first grading is kept: a nonzero item count in column 1 means the question
        ' already has a result, so grading it again after moving back does not change it.
        If UserAnswer(PlayNumber - 1, 1) = 0 Then
            UserAnswer(PlayNumber - 1, 0) = RightCount
            UserAnswer(PlayNumber - 1, 1) = ItemCount
        End If
        Timer1.Enabled = False
        Call QuestionExplain()
    End Sub

    '画像クイズのボタン
    Private Sub MixButtons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Grades a picture question on click. The clicked option is marked wrong and then the
        ' right option is marked right, so a correct click ends with the right mark. TabIndex is
        ' the option's 1-based number from Button and is compared with AnswerNumber. The score is
        ' 100 or 0 points, stored as 1 or 0 out of 1 on the first try only.
        Call SoundStart("Check.wav")
        ChangeData = True
        Call Check(sender.TabIndex - 1, False)
        Call Check(AnswerNumber - 1, True)
        Dim TrueOrFalse As Byte = 0
        If sender.TabIndex = AnswerNumber Then TrueOrFalse = 1
        Try
            Dim I As Byte
            For I = 0 To 3
                Btn(I).Enabled = False
            Next
        Catch
        End Try
        TimerMark.Enabled = True
        LabelMark.Text = 100 * TrueOrFalse & " 点"
        LabelMark.Visible = True
        If UserAnswer(PlayNumber - 1, 1) = 0 Then
            UserAnswer(PlayNumber - 1, 0) = TrueOrFalse
            UserAnswer(PlayNumber - 1, 1) = 1
        End If
        Timer1.Enabled = False
        Call QuestionExplain()
    End Sub

    ''' <summary>
    ''' One-shot timer: the score label stays up until the first tick after grading enables this
    ''' timer.
    ''' </summary>
    Private Sub TimerMark_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMark.Tick
        TimerMark.Enabled = False
        LabelMark.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the picked item's text as the box's tooltip.
    ''' </summary>
    Private Sub MixCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolTip1.SetToolTip(sender, sender.Text)
    End Sub

    ''' <summary>
    ''' The help file is looked for in the program's start folder, and any failure to show it is
    ''' reported as a missing help file.
    ''' </summary>
    Private Sub Help()
        Try
            Call System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\NordeMexHelp.chm")
        Catch ex As Exception
            MsgBox("あさもぎのヘルプファイルが見つかりません。", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The dictionary path is the setfile folder, which FormMain_Load ends with a separator, joined
    ''' to the dictionary name.
    ''' </summary>
    Private Sub Dictionary()
        Try
            Call System.Windows.Forms.Help.ShowHelp(Me, Setting_Setfile & Setting_Dictionary)
        Catch ex As Exception
            MsgBox("辞書ファイルが見つかりません。", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Locks graded boxes. TabIndex stays 0 until YesOrNoCheck numbers the box; from then on, any
    ''' pick is replaced by TBAnswers(TabIndex - 1, 0). For example, the box in slot 2, graded with
    ''' TabIndex 3, turns a new pick back into TBAnswers(2, 0).
    ''' </summary>
    Private Sub MixCombo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender.TabIndex = 0 Then
            sender.Text = TBAnswers(sender.TabIndex - 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' The menu versions of next and previous follow the toolbar buttons' enabled state, so they
    ''' move only when those buttons would.
    ''' </summary>
    Private Sub MenuNextQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuNextQ.Click
        If ToolBarButton6.Enabled = True Then
            PlayNumber += 1S
            Dim ClassSystem As New ClassSystem
            ClassSystem.QuizSetting(PlayNumber - 1)
        End If
    End Sub

    Private Sub MenuBeforeQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBeforeQ.Click
        If ToolBarButton5.Enabled = True Then
            PlayNumber -= 1S
            Dim ClassSystem As New ClassSystem
            ClassSystem.QuizSetting(PlayNumber - 1)
        End If
    End Sub

    ''' <summary>
    ''' Grading from the menu runs only while the toolbar grade button is enabled, so a graded
    ''' question is not graded again from here.
    ''' </summary>
    Private Sub MenuCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCheck.Click
        If ToolBarButton4.Enabled = True Then
            Call SoundStart("Check.wav")
            Call YesOrNoCheck()
        End If
    End Sub

    Private Sub MenuOpenDic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpenDic.Click
        If ToolBarButton3.Enabled = True Then
            Call Dictionary()
        End If
    End Sub

    ''' <summary>
    ''' Adds one of four extra-content entries to OptionList, with number choosing the caption and
    ''' also serving as the image index: 0 picture, 1 video, 2 sound, 3 long text. OptionList_Click
    ''' recognises entries by these captions, so the two must change together.
    ''' </summary>
    Private Function ItemSelect(ByVal number As Byte)
        Dim ItemName As String
        Select Case number
            Case 0
                ItemName = "画像表示"
            Case 1
                ItemName = "動画再生"
            Case 2
                ItemName = "音声再生"
            Case 3
                ItemName = "長文表示"
        End Select
        OptionList.Items.Add(ItemName, number)
    End Function

    ''' <summary>
    ''' Returns focus to the question text, then opens the chosen content window once, recording it
    ''' in the matching flag and field. A later click on picture, sound or long text activates the
    ''' open window; an open video window is left as it is.
    ''' </summary>
    Private Sub OptionList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionList.Click
        Call SoundStart("Click.wav")
        RichTextBox1.Focus()
        Dim SelectItem As String = OptionList.FocusedItem.Text
        If SelectItem = "画像表示" Then
            If PictureOpen = False Then
                Dim FormPicture As New FormPicture
                FormPicture.Show()
                FormPicture.ShowInTaskbar = False
                PictureOpen = True
                FPicture = FormPicture
            Else
                Try
                    FPicture.Activate()
                Catch
                End Try
            End If
        ElseIf SelectItem = "動画再生" Then
            If VideoOpen = False Then
                Dim FormVideo As New FormVideo
                FormVideo.Show()
                FormVideo.ShowInTaskbar = True
                VideoOpen = True
                FVideo = FormVideo
            End If
        ElseIf SelectItem = "音声再生" Then
            If SoundOpen = False Then
                Dim FormSound As New FormSound
                FormSound.Show()
                FormSound.ShowInTaskbar = False
                SoundOpen = True
                FSound = FormSound
            Else
                Try
                    FSound.Activate()
                Catch
                End Try
            End If
        ElseIf SelectItem = "長文表示" Then
            If SentenceOpen = False Then
                Dim FormSentence As New FormSentence
                FormSentence.Show()
                FormSentence.ShowInTaskbar = False
                SentenceOpen = True
                FSentence = FormSentence
            Else
                Try
                    FSentence.Activate()
                Catch
                End Try
            End If
        End If
    End Sub

    Private Sub MenuOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOption.Click
        Dim FormSetting As New FormSetting
        FormSetting.ShowDialog()
    End Sub

    Private Sub MenuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelp.Click
        Call Help()
    End Sub

    Private Sub MenuItemHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHTML.Click
        If ToolBarButton7.Enabled Then
            Dim FormHTML As New FormHTML
            FormHTML.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Shows the explanation window only when the question has explanation text.
    ''' </summary>
    Private Sub QuestionExplain()
        If Not ToolExplain = "" Then
            Dim FormExplain As New FormExplain
            FormExplain.Show()
        End If
    End Sub

    ''' <summary>
    ''' Each tick adds one step to TimeBar. Reaching Maximum stops the timer, shows the time-out
    ''' label and grades the question as it stands.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TimeBar.Value += 1
        If TimeBar.Value = TimeBar.Maximum Then
            Timer1.Enabled = False
            LblTimeOut.Visible = True
            Call YesOrNoCheck()
        End If
    End Sub

    ''' <summary>
    ''' Sets the time limit when the time-out option is on. Max is scaled by Time10 / 10 and
    ''' truncated; 60 replaces Max when the product fails or is not positive, and the limit is at
    ''' least 5 ticks. For Max = 30 and Time10 = 15 the bar gets 45 ticks; Max = 2 with Time10 = 10
    ''' gives 2, raised to 5.
    ''' </summary>
    Public Sub StartTimer(ByVal Max As Integer)
        If TimeOut = True Then
            LblTimeOut.Visible = False
            Dim Num As Integer
            Try
                Num = Int(Max * Time10 / 10)
            Catch
                Num = Int(60 * Time10 / 10)
            End Try
            If Num <= 0 Then Num = Int(60 * Time10 / 10)
            If Num < 5 Then Num = 5
            TimeBar.Value = 0
            TimeBar.Maximum = Num
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stops any running limit and shows or hides the timer picture, bar and time-out label to
    ''' match the TimeOut option.
    ''' </summary>
    Public Sub TimerReset()
        Timer1.Enabled = False
        If TimeOut = False Then
            TimerPic.Visible = False : TimeBar.Visible = False : LblTimeOut.Visible = False
        Else
            TimerPic.Visible = True : TimeBar.Visible = True : LblTimeOut.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Jumps by reference number. Order(I) holds the reference number at play position I, so a
    ''' match's position plus one becomes PlayNumber. With Order = 3, 1, 2 and input 1, PlayNumber
    ''' becomes 2. Input that CInt cannot convert, such as a cancelled box, leaves without a
    ''' message.
    ''' </summary>
    Private Sub MenuItemFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFind.Click
        If ToolBarButton5.Enabled = True Or ToolBarButton6.Enabled = True Then
            Dim Bango As Integer
            Try
                Bango = CInt(InputBox("検索したいクイズの参照番号を入力してください。"))
            Catch
                Exit Sub
            End Try
            If Bango >= 1 And Bango <= QuizAmount Then
                Dim I As Short
                For I = 0 To QuizAmount - 1
                    If Order(I) = Bango Then
                        PlayNumber = I + 1
                        Dim ClassSystem As New ClassSystem
                        ClassSystem.QuizSetting(PlayNumber - 1)
                    End If
                Next
            Else
                MsgBox("参照番号が正しくありません。", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Jumps straight to a play position: the entered number becomes PlayNumber without going
    ''' through Order.
    ''' </summary>
    Private Sub MenuItemFind2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFind2.Click
        If ToolBarButton5.Enabled = True Or ToolBarButton6.Enabled = True Then
            Dim Bango As Integer
            Try
                Bango = CInt(InputBox("検索したいクイズの問題番号を入力してください。"))
            Catch
                Exit Sub
            End Try
            If Bango >= 1 And Bango <= QuizAmount Then
                PlayNumber = Bango
                Dim ClassSystem As New ClassSystem
                ClassSystem.QuizSetting(PlayNumber - 1)
            Else
                MsgBox("問題番号が正しくありません。", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same save prompt as opening a quiz, then DataOpen loads the progress file chosen in
    ''' the dialog.
    ''' </summary>
    Private Sub MenuDataOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDataOpen.Click
        If ChangeData = True Then
            Dim ret As DialogResult = MsgBox("変更された挑戦データを保存しますか。", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            If ret = DialogResult.Cancel Then
                Exit Sub
            ElseIf ret = DialogResult.Yes Then
                If DataSaveSetting() = True Then Exit Sub
            End If
        End If
        Dim rslt As DialogResult
        rslt = OpenDataFile.ShowDialog()
        If rslt = DialogResult.Cancel Then Exit Sub
        Call DataOpen(OpenDataFile.FileName)
    End Sub

    Private Sub MenuDataSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDataSave.Click
        Call DataSaveSetting()
    End Sub

    ''' <summary>
    ''' Save As: it asks for a path each time, as long as there are questions to record.
    ''' </summary>
    Private Sub MenuDataNameSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDataNameSave.Click
        If QuizAmount > 0 Then
            Dim rslt As DialogResult
            rslt = SaveDataFile.ShowDialog()
            If rslt = DialogResult.Cancel Then Exit Sub
            Call DataSave(SaveDataFile.FileName)
        Else
            MsgBox("記録するデータがありません。", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Loads progress saved by DataSave in its field order, the same way as a progress file given
    ''' on the command line. The quiz named in the file is set up again, and its order, current
    ''' question and answers are put back only if the question count still matches.
    ''' </summary>
    Private Function DataOpen(ByVal path As String)
        Dim FreeNum As Integer = FreeFile()
        Try
            Dim I, J, SavedPlayNumber, SavedOrder(), SavedAmount As Short, SavedAnswers(,) As Byte, QuizPath As String
            FileOpen(FreeNum, path, OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
            Input(FreeNum, QuizPath)
            If Dir(QuizPath) = "" Then
                MsgBox("実行するクイズファイルが見つかりません。", MsgBoxStyle.Critical)
                FileClose(FreeNum)
                Exit Function
            End If
            Input(FreeNum, SavedAmount)
            ReDim SavedOrder(SavedAmount - 1)
            For I = 0 To SavedAmount - 1
                Input(FreeNum, SavedOrder(I))
            Next
            Input(FreeNum, SavedPlayNumber)
            ReDim SavedAnswers(SavedAmount - 1, 1)
            For I = 0 To SavedAmount - 1
                For J = 0 To 1
                    Input(FreeNum, SavedAnswers(I, J))
                Next
            Next
            FileClose(FreeNum)
            PlayNumber = SavedPlayNumber
            AMFile = QuizPath
            Dim ClassSystem As New ClassSystem
            ClassSystem.NewQuizSetting()
            If QuizAmount = SavedAmount Then
                Call ClearControl()
                ReDim UserAnswer(QuizAmount - 1, 1)
                Order = SavedOrder : UserAnswer = SavedAnswers
                ClassSystem.QuizSetting(PlayNumber - 1)
                ToolBarButton7.Enabled = True
                ToolBarButton8.Enabled = True
                ToolBarButton9.Enabled = True
                FilePath = path
            Else
                MsgBox("実行しようとしているクイズの問題数が変更されています。実行することができません。", MsgBoxStyle.Critical)
                Exit Function
            End If
            If Not Info_Title = "" Then
                Me.Text = Info_Title & " - あさもぎ"
            ElseIf RightFileName = "" Then
                Me.Text = "あさもぎ"
            Else
                Me.Text = RightFileName & " - あさもぎ"
            End If
        Catch ex As Exception
            FileClose(FreeNum)
            MsgBox("予期せぬエラーにより、ファイルの実行に失敗しました。" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Saves to the known progress path without asking, or asks for a path when none is known yet.
    ''' </summary>
    Private Function DataSaveSetting() As Boolean
        If QuizAmount > 0 Then
            If Not FilePath = "" Then
                Return DataSave(FilePath)
            Else
                Dim rslt As DialogResult
                rslt = SaveDataFile.ShowDialog
                ' Returns True when the save dialog is cancelled or the save fails; callers then
                ' stop what they were doing. Every other path, including "no data", returns False
                ' and lets the caller go on.
                If rslt = DialogResult.Cancel Then Return True
                Return DataSave(SaveDataFile.FileName)
            End If
        Else
            MsgBox("記録するデータがありません。", MsgBoxStyle.Critical)
        End If
    End Function

    ''' <summary>
    ''' Writes the progress file with Write, which quotes and separates fields so that Input can
    ''' read them back. For Each over the two-dimensional UserAnswer goes row by row, (0, 0), (0,
    ''' 1), (1, 0) and so on, which is the order the nested read loops expect. On success the path
    ''' is remembered and ChangeData is cleared.
    ''' </summary>
    Private Function DataSave(ByVal path As String)
        Try
            Dim FreeNum As Integer = FreeFile()
            FileOpen(FreeNum, path, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
            ' A file that opens with existing content is deleted and opened again, so writing
            ' starts from an empty file.
            If LOF(FreeNum) <> 0 Then
                FileClose(FreeNum) : Kill(path) : FreeNum = FreeFile()
                FileOpen(FreeNum, path, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
            End If
            Write(FreeNum, AMFile)
            Write(FreeNum, QuizAmount)
            Dim Value As Short
            For Each Value In Order
                Write(FreeNum, Value)
            Next
            Write(FreeNum, PlayNumber)
            For Each Value In UserAnswer
                Write(FreeNum, Value)
            Next
            FilePath = path
            ChangeData = False
            FileClose(FreeNum)
        Catch ex As Exception
            MsgBox("予期せぬエラーにより、ファイルの保存に失敗しました。" & ControlChars.CrLf & ControlChars.CrLf & ex.Message, MsgBoxStyle.Critical)
            ' True tells DataSaveSetting's callers that the data were not saved.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The graph opens from the menu only while its toolbar button is enabled.
    ''' </summary>
    Private Sub MenuGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuGraph.Click
        If ToolBarButton8.Enabled = True Then
            Dim FormGraph As New FormGraph
            FormGraph.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Search from the menu opens as a modeless window, while the toolbar opens it as a dialog.
    ''' </summary>
    Private Sub MenuItemResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemResearch.Click
        If ToolBarButton9.Enabled = True Then
            Dim FormSearch As New FormSearch
            FormSearch.Show()
        End If
    End Sub
End Class
