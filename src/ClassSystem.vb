''' <summary>
''' Runs one quiz session from a chosen file. QFileOpen takes the file name, NewQuizSetting reads
''' the header and settings through ClassXML and counts the questions, QuizStart builds the Order
''' array and shows the first question, and QuizSetting draws one question by its position. They
''' share state through module-level variables (AMFile, QuizAmount, Order, UserAnswer, TBAnswers,
''' the Tool* values) and through controls on FMain. QuizSetting relies on Order and QuizAmount from
''' QuizStart, and QuizStart relies on QuizAmount from NewQuizSetting. When loading or drawing
''' fails, the shared state is cleared and the form returns to its empty look.
''' </summary>
Public Class ClassSystem

    ''' <summary>
    ''' Only Cancel stops here, and the loaded quiz stays as it was. Any other result replaces
    ''' AMFile and reloads. If NewQuizSetting fails, it sets QuizAmount to 0, so QuizStart then
    ''' takes its "no questions" branch instead of showing anything.
    ''' </summary>
    Public Sub QFileOpen()
        'ﾌｧｲﾙ選択ﾀﾞｲｱﾛｸﾞを表示("OK"で終了)
        Dim file_open_ok As DialogResult = FMain.OpenFileDialog1.ShowDialog()
        'ｷｬﾝｾﾙﾎﾞﾀﾝが押された場合
        If file_open_ok = DialogResult.Cancel Then Exit Sub

        'AMFileに、選択されたファイル名をｾｯﾄ
        AMFile = FMain.OpenFileDialog1.FileName

        'ｸｲｽﾞデータを読み込む
        NewQuizSetting()

        'ｸｲｽﾞを開始
        QuizStart()
    End Sub

    ''' <summary>
    ''' Fills the module-level header and setting values from the file in AMFile, resets the
    ''' toolbar, counts the questions and sizes UserAnswer. Callers use only these side effects, not
    ''' a return value. Any error raised inside the Try clears everything that was loaded.
    ''' </summary>
    Public Function NewQuizSetting()
        'ﾌｧｲﾙ名を取得
        Dim Count As Integer
        ' FirstCount starts at 0, so the first InStr searches from position 1.
        Dim FirstCount As Integer
        Do
            Count = FirstCount
            ' Count ends as the position of the last directory separator ("\" on Windows) in AMFile, or 0. For
            ' "C:\q\test.xml" it is 5, and RightFileName becomes "test.xml".
            FirstCount = InStr(FirstCount + 1, AMFile, IO.Path.DirectorySeparatorChar)
        Loop While FirstCount <> 0
        ' When AMFile has no separator, Count stays 0 and the whole string becomes RightFileName.
        RightFileName = Mid$(AMFile, Count + 1, Len(AMFile) - Count)

        Dim QuizXml As New ClassXML

        'ｸｲｽﾞに関する情報と設定を読み込む
        Try
            With QuizXml
                Info_Title = .Info("title")
                Info_Genre = .Info("genre")
                Info_Number = .Info("number")
                Info_Copyright = .Info("copyright")
                Info_Author = .Info("author")
                Info_Trademark = .Info("trademark")
                Info_Comment = .Info("comment")
                Setting_Dictionary = .Setting("dictionary")
                Setting_Setfile = .Setting("setfile")
                ' Mode 0 means QuizStart shuffles the questions. Only the exact text "standard"
                ' gives 1, and any other value, empty included, keeps 0.
                Setting_Mode = 0
                Dim Str_Setting_Mode As String = .Setting("mode")
                If StrComp(Str_Setting_Mode, "standard") = 0 Then Setting_Mode = 1

                'setfileタグが空なら、名前.filesをｾｯﾄ
                If StrComp(Setting_Setfile, "") = 0 Then
                    ' Builds the folder from the directory part of AMFile plus the file name
                    ' without its last four characters. For "C:\q\test.xml" this is "C:\q\" +
                    ' "test" + ".files\" = "C:\q\test.files\". If the name is shorter than four
                    ' characters, Left$ raises an error, which the Catch below handles.
                    Setting_Setfile = Left$(AMFile, Len(AMFile) - Len(RightFileName)) + Left$(RightFileName, Len(RightFileName) - 4) + ".files\"
                Else
                    ' A non-empty setfile is taken relative to the quiz file's folder: "imgs" with
                    ' "C:\q\test.xml" gives "C:\q\imgs\".
                    Setting_Setfile = Left$(AMFile, Len(AMFile) - Len(RightFileName)) + Setting_Setfile + "\"
                End If

                'ﾂｰﾙﾊﾞｰの有効、無効を操作
                If StrComp(Setting_Dictionary, "") <> 0 Then
                    FMain.ToolBarButton3.Enabled = True
                Else
                    FMain.ToolBarButton3.Enabled = False
                End If
                FMain.ToolBarButton4.Enabled = False
                FMain.ToolBarButton5.Enabled = False
                FMain.ToolBarButton6.Enabled = False
                FMain.ToolBarButton7.Enabled = False
                FMain.ToolBarButton8.Enabled = False
                FMain.ToolBarButton9.Enabled = False

                Dim Counter As Int16
                ' Counts questions by reading ques1/t, ques2/t and so on until the first empty
                ' type. If ques1 to ques5 have a type and ques6 does not, QuizAmount becomes 5.
                ' Questions after a gap are never counted, and at most 1000 are checked.
                ' QuizAmount is only assigned when an empty type is found.
                For Counter = 1 To 1000
                    If StrComp(.Quiz("ques" + CStr(Counter) + "/t"), "") = 0 Then
                        QuizAmount = Counter - 1
                        Exit For
                    End If
                Next
            End With
            ' UserAnswer is indexed by display position, not by question number. QuizSetting reads
            ' it to show the retry score.
            ReDim UserAnswer(0 To (QuizAmount - 1), 1) '1行目:正解数,2行目:解答数(再チャレンジ用)
        Catch
            ' PassCancel, when set elsewhere, hides this message once. It is reset to False either
            ' way, so the next failure shows the message.
            If PassCancel = False Then MsgBox("あさもぎファイルを開くのに失敗しました。このファイルは、正式なあさもぎファイルでない可能性があります。", MsgBoxStyle.Critical)
            PassCancel = False
            ' Clears every loaded value and resets the form to its startup look, so no part of the
            ' failed file stays in use.
            Info_Title = Nothing
            Info_Genre = Nothing
            Info_Number = Nothing
            Info_Copyright = Nothing
            Info_Author = Nothing
            Info_Trademark = Nothing
            Info_Comment = Nothing
            QuizAmount = 0
            UserAnswer = Nothing
            Setting_Dictionary = Nothing
            Setting_Setfile = Nothing
            Setting_Mode = Nothing
            FMain.ToolBarButton3.Enabled = False
            FMain.ToolBarButton4.Enabled = False
            FMain.ToolBarButton5.Enabled = False
            FMain.ToolBarButton6.Enabled = False
            FMain.ToolBarButton7.Enabled = False
            FMain.ToolBarButton8.Enabled = False
            FMain.ToolBarButton9.Enabled = False
            FMain.LabelRe.Visible = False
            AMFile = Nothing
            RightFileName = Nothing
            FMain.Timer1.Enabled = False
            FMain.TimeBar.Value = 0
            FMain.TimeBar.Visible = False
            FMain.TimerPic.Visible = False
            FMain.LblTimeOut.Visible = False
            FMain.Text = "あさもぎ"
            FMain.LabelNum.Text = "あさもぎ（ひなた模擬試験ソフトウェア）"
            FMain.RichTextBox1.Text = ""
            FMain.OptionList.Items.Clear()
            FMain.ClearControl()
        End Try
    End Function

    ''' <summary>
    ''' Resets the controls and all scores, then builds the play order and shows position 0. Calling
    ''' it again restarts the same file with a fresh order and clears the retry marks.
    ''' </summary>
    Public Sub QuizStart()
        '現在のコントロールを消去
        FMain.ClearControl()

        'ユーザー解答配列初期化
        ReDim UserAnswer(0 To (QuizAmount - 1), 1)

        '乱数の設定
        Randomize()
        If QuizAmount >= 1 Then
            ' Order maps a 0-based display position to a 1-based question number. It starts as the
            ' identity: for 4 questions it is {1,2,3,4}.
            ReDim Order(0 To QuizAmount - 1)
            Dim Counter As Int16
            For Counter = 0 To QuizAmount - 1
                Order(Counter) = Counter + 1
            Next

            'ﾓｰﾄﾞがランダムのとき
            Select Case Setting_Mode
                Case 0
                    If QuizAmount >= 4 Then
                        '後ろから順に、0～Counter番目の問題と交換する
                        For Counter = (QuizAmount - 1) To 1 Step -1
                            Dim x1 As Int16
                            ' Rnd is in [0,1), so x1 runs from 0 to Counter: every position,
                            ' position 0 too, may stay or take any earlier question, which gives
                            ' every order the same chance. Counter 6 gives x1 from 0 to 6.
                            x1 = Int((Counter + 1) * Rnd())
                            Dim temp As Int16
                            temp = Order(Counter)
                            Order(Counter) = Order(x1)
                            Order(x1) = temp

                        Next

                    ElseIf QuizAmount = 3 Then
                        '先頭と1～2番目の問題の交換を11回繰り返す
                        Dim Counter2 As Byte
                        ' With 3 questions, position 0 is swapped 11 times with position 1 or 2,
                        ' since Int(2*Rnd+1) gives only 1 or 2. Positions 1 and 2 are never
                        ' swapped with each other directly.
                        For Counter2 = 0 To 10
                            Dim x1 As Int16
                            x1 = Int(2 * Rnd + 1)

                            Dim temp As Int16
                            temp = Order(0)
                            Order(0) = Order(x1)
                            Order(x1) = temp

                        Next
                    ElseIf QuizAmount = 2 Then
                        ' With 2 questions, the pair is swapped when Rnd is above 0.5.
                        If Rnd() * 2 > 1 Then
                            Dim temp As Int16
                            temp = Order(1)
                            Order(1) = Order(0)
                            Order(0) = temp
                        End If
                    End If
                    ' Runs after every branch above, whenever there is more than one question.
                    ' With 2 questions, x1 = Int(Rnd*1)+1 is always 1, so this step always
                    ' reverses the result of the coin flip above.
                    If QuizAmount > 1 Then
                        Dim temp As Int16
                        Dim x1 As Int16
                        ' Picks a position from 1 to QuizAmount-1 (for 5 questions, 1 to 4) and
                        ' swaps it with position 0. After an order in which each is as likely as
                        ' any other, the swap keeps it so.
                        x1 = Int(Rnd() * (QuizAmount - 1)) + 1
                        temp = Order(x1)
                        Order(x1) = Order(0)
                        Order(0) = temp
                    End If
            End Select

            '最初の問題を設定
            PlayNumber = 1
            ' PlayNumber is 1-based, while QuizSetting takes a 0-based position.
            QuizSetting(PlayNumber - 1)

            'ﾂｰﾙﾊﾞｰの有効化ﾌﾗｸﾞ
            FMain.ToolBarButton7.Enabled = True
            FMain.ToolBarButton8.Enabled = True
            FMain.ToolBarButton9.Enabled = True
        Else
            ' With no questions, stops the timer, hides the timing controls and empties the
            ' question area. UserAnswer has already been resized for zero questions above.
            FMain.Timer1.Enabled = False
            FMain.TimeBar.Value = 0
            FMain.TimeBar.Visible = False
            FMain.TimerPic.Visible = False
            FMain.LblTimeOut.Visible = False
            FMain.RichTextBox1.Text = ""
            FMain.OptionList.Items.Clear()
            MsgBox("実行する問題がありません。", MsgBoxStyle.Exclamation)
            FMain.LabelNum.Text = "あさもぎ（ひなた模擬試験ソフトウェア）"
        End If
    End Sub


    ''' <summary>
    ''' Shows the question at display position QuizNumber, which is question Order(QuizNumber) in
    ''' the file. It resets the timer, sets the previous and next buttons, builds the answer
    ''' controls for type C, T or B, puts answer marks into the question text, fills OptionList and
    ''' the Tool* values, and starts the timer. A Throw goes to the outer Catch, which clears all
    ''' loaded state. Some checks inside the choice branch instead leave with Exit Sub and keep the
    ''' file loaded.
    ''' </summary>
    Public Sub QuizSetting(ByVal QuizNumber As Int16)

        'タイマーをリセット
        FMain.TimerReset()

        'ﾂｰﾙﾊﾞｰの有効化ﾌﾗｸﾞ
        FMain.ToolBarButton4.Enabled = True
        ' The next button is disabled at the last position (QuizNumber = QuizAmount - 1), and the
        ' previous button at the first.
        If QuizNumber + 2 > QuizAmount Then
            FMain.ToolBarButton6.Enabled = False
        Else
            FMain.ToolBarButton6.Enabled = True
        End If
        If QuizNumber = 0 Then
            FMain.ToolBarButton5.Enabled = False
        Else
            FMain.ToolBarButton5.Enabled = True
        End If

        'クイズ設定
        Dim QuizXml As New ClassXML

        '画像タグ用変数  長さが0の場合、そのタグが存在しない。
        Dim ToolPic(9) As String

        'クイズ問題オブジェクトから値の取り出し用
        Dim Question As String 'ｸｲｽﾞ設定ｵﾌﾞｼﾞｪｸﾄ[問題番]の引数qから取り出す
        Dim Time As String 'ｸｲｽﾞ設定ｵﾌﾞｼﾞｪｸﾄ[問題番]の引数timeから取り出す
        Dim Video As String 'ｸｲｽﾞ設定ｵﾌﾞｼﾞｪｸﾄ[問題番]の引数vidから取り出す
        Dim Sound As String 'ｸｲｽﾞ設定ｵﾌﾞｼﾞｪｸﾄ[問題番]の引数sndから取り出す

        '各問題の選択肢の数
        Dim NumberOfCbox As Byte

        'ループ用変数
        Dim Counter As Byte
        Dim Counter2 As Byte

        '問題文を取得
        Try
            ' Each row is one choice box (a1 to a8). Column 0 holds the correct item number as
            ' text, and columns 1 to 20 hold items i1 to i20.
            Dim CField(0 To 7, 0 To 20) As String
            Question = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/q")


            ' An empty question text is reported, then thrown to the outer Catch.
            If StrComp(Question, "") = 0 Then
                MsgBox("nordemex/quiz/ques" & CStr(Order(QuizNumber)) & "/q" + " が空値です。", MsgBoxStyle.Critical)
                Throw New Exception
            End If

            '時間を取得
            Time = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/time")

            '問に添付している画像のファイル名を取得
            ToolPic(0) = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/pic")

            ' A pic value without ";" is discarded. The text before ";" and the text after it are
            ' split apart further below.
            If InStr(ToolPic(0), ";") = 0 Then ToolPic(0) = ""

            ' The loop starts by reading pic1 into slot 0. If pic is "a;b" and pic1 is missing,
            ' slot 0 keeps "a;b". If pic1 is "c;d", it replaces the pic value in slot 0.
            For Counter = 0 To 9

                Dim PicTag As String

                PicTag = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/pic" & (Counter + 1))


                ' Stops at the first missing tag or the first tag without ";". Tags after it are
                ' not read, even if they are valid.
                If StrComp(PicTag, "") = 0 OrElse InStr(PicTag, ";") = 0 Then
                    Exit For
                Else
                    ToolPic(Counter) = PicTag
                End If
            Next

            '問に添付している動画のファイル名を取得
            Video = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/vid")
            '問に添付している音声のファイル名を取得
            Sound = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/snd")

            ToolLongSentence = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/ls")
            ToolExplain = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/exp")

            Dim QType As String
            '問題形式を取得する
            QType = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/t")
            ' Both "C" and "c" choose this branch. Other letters fall through to the T and B
            ' checks.
            If StrComp(QType, "C") = 0 Or StrComp(QType, "c") = 0 Then '選択問題の場合
                Module1.Type = 0 'コンボボックス

                ' Reads up to 8 choice boxes. The first box whose num is missing ends the list,
                ' through the outer Catch below.
                For Counter = 0 To 7

                    Try
                        '選択肢の正解番号の取得
                        CField(Counter, 0) = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/a" & CStr(Counter + 1) & "/num")


                        ' NumberOfCbox is set before the items are checked. It is corrected in the
                        ' Catch when a later box is missing.
                        If StrComp(CField(Counter, 0), "") = 0 Then
                            Throw New Exception
                        Else
                            NumberOfCbox = Counter + 1
                        End If
                        Try
                            ' Reads items until the first empty one, whose Throw lands in the
                            ' Catch below with Counter2 at that index. If all 20 are present,
                            ' Counter2 ends at 21.
                            For Counter2 = 1 To 20
                                '選択肢の項目を取得

                                CField(Counter, Counter2) = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/a" & CStr(Counter + 1) & "/i" & CStr(Counter2))

                                If StrComp(CField(Counter, Counter2), "") = 0 Then
                                    Throw New Exception
                                End If
                            Next
                        Catch
                            ' A box with no items at all stops the question. It leaves with Exit
                            ' Sub, so the outer Catch does not run and the file stays loaded.
                            If Counter2 = 1 Then

                                FMain.Timer1.Enabled = False
                                FMain.TimeBar.Value = 0
                                FMain.TimeBar.Visible = False
                                FMain.TimerPic.Visible = False
                                FMain.LblTimeOut.Visible = False
                                FMain.RichTextBox1.Text = ""
                                FMain.OptionList.Items.Clear()
                                MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/a" + CStr(Counter + 1) + " の参照エラーです。", MsgBoxStyle.Critical)
                                MsgBox("このファイルは、正式なあさもぎファイルでありません。", MsgBoxStyle.Critical)
                                FMain.LabelNum.Text = "あさもぎ（ひなた模擬試験ソフトウェア）"
                                Exit Sub
                            End If
                        End Try
                        '参照番号の不整合
                        If Counter2 - 1 < Val(CField(Counter, 0)) Or Val(CField(Counter, 0)) <= 0 Then
                            FMain.Timer1.Enabled = False
                            FMain.TimeBar.Value = 0
                            FMain.TimeBar.Visible = False
                            FMain.TimerPic.Visible = False
                            FMain.LblTimeOut.Visible = False
                            FMain.RichTextBox1.Text = ""
                            FMain.OptionList.Items.Clear()
                            MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/a" + CStr(Counter + 1) + "/num の値が不正です。", MsgBoxStyle.Critical)
                            MsgBox("このファイルは、正式なあさもぎファイルでありません。", MsgBoxStyle.Critical)
                            FMain.LabelNum.Text = "あさもぎ（ひなた模擬試験ソフトウェア）"
                            Exit Sub
                        End If
                    Catch

                        ' A missing num on the first box is fatal and goes to the outer Catch. On
                        ' a later box, the boxes read so far are kept and the loop ends.
                        If Counter = 0 Then
                            MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/a" + CStr(Counter + 1) + "/num の参照エラーです。", MsgBoxStyle.Critical)
                            Throw New Exception
                        Else
                            NumberOfCbox = Counter
                            Exit For
                        End If
                    End Try
                Next
                'コンボボックスの初期化
                FMain.ComboBox(NumberOfCbox)
                ' ComboBox_Num is kept as the upper bound for the unit check below.
                ComboBox_Num = NumberOfCbox
                '解答の初期化
                For Counter = 0 To 7
                    For Counter2 = 0 To 9
                        TBAnswers(Counter, Counter2) = Nothing
                    Next
                Next


                '各コンボボックスに選択肢を挿入
                For Counter = 0 To NumberOfCbox - 1
                    '選択肢の数を取得
                    For Counter2 = 1 To 20
                        If StrComp(CField(Counter, Counter2), "") = 0 Then Exit For
                    Next
                    Counter2 = Counter2 - 1
                    '選択肢が無ければエラー
                    If Counter2 <= 0 Then
                        MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/a" + CStr(Counter + 1) + "の項目数が不正です。", MsgBoxStyle.Critical)
                        Throw New Exception
                    End If
                    ' TheArray holds the item indexes 0 to n-1 in the order they will be shown.
                    Dim TheArray() As Byte
                    ReDim TheArray(0 To Counter2 - 1)
                    For Y As Byte = 0 To Counter2 - 1
                        TheArray(Y) = Y
                    Next

                    ' Unless this box's mode is "standard", 101 random swaps mix the shown order.
                    ' A swap may pick the same slot twice and change nothing.
                    If StrComp(QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/a" & CStr(Counter + 1) & "/mode"), "standard") <> 0 Then
                        '選択肢の表示をランダムにする
                        Randomize()
                        For Counter3 As Byte = 0 To 100
                            Dim rnd1 As Byte
                            Dim rnd2 As Byte
                            rnd1 = Int(Rnd() * Counter2)
                            rnd2 = Int(Rnd() * Counter2)
                            Dim temp As Byte
                            temp = TheArray(rnd2)
                            TheArray(rnd2) = TheArray(rnd1)
                            TheArray(rnd1) = temp
                        Next
                    End If

                    For Counter3 As Byte = 0 To Counter2 - 1
                        ' Items are stored from column 1, so a 0-based index from TheArray is read
                        ' at column index + 1.
                        FMain.CBox(Counter).Items.Add(CField(Counter, TheArray(Counter3) + 1))
                    Next
                    '答え
                    If CByte(CField(Counter, 0)) > 0 And CByte(CField(Counter, 0)) <= Counter2 Then
                        TBAnswers(Counter, 0) = CField(Counter, CByte(CField(Counter, 0)))
                    Else
                        MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/a" + CStr(Counter + 1) + "/num の値が不正です。", MsgBoxStyle.Critical)
                        Throw New Exception
                    End If
                Next

                '解答単位
                QuizUnit = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/unit")
                Unit = QuizUnit
                ' An empty unit turns unit mode off. The entry checks below run only when the text
                ' has at least two characters.
                If StrComp(QuizUnit, "") = 0 Then
                    UnitMode = False
                Else
                    UnitMode = True
                    If Len(QuizUnit) >= 2 Then
                        ' Each entry of Unit must lie between 1 and ComboBox_Num and be smaller
                        ' than the next one, and the last entry gets the same range check. Any
                        ' failure reports the error, turns unit mode off and disables the score
                        ' button, but the question is still shown.
                        For Counter4 As Byte = 0 To UBound(Unit) - 1
                            If Val(Unit(Counter4)) < 1 Or Val(Unit(Counter4)) > ComboBox_Num Then
                                MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/unit の値が不正です。", MsgBoxStyle.Critical)
                                UnitMode = False
                                FMain.ToolBarButton4.Enabled = False
                                Exit For
                            End If
                            If Val(Unit(Counter4)) >= Val(Unit(Counter4 + 1)) Then
                                MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/unit の値が不正です。", MsgBoxStyle.Critical)
                                UnitMode = False
                                FMain.ToolBarButton4.Enabled = False
                                Exit For
                            End If
                        Next
                        If Val(Unit(UBound(Unit))) < 1 Or Val(Unit(UBound(Unit))) > ComboBox_Num Then
                            MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/unit の値が不正です。", MsgBoxStyle.Critical)
                            UnitMode = False
                            FMain.ToolBarButton4.Enabled = False
                        End If
                    End If
                End If

            ElseIf StrComp(QType, "T") = 0 Or StrComp(QType, "t") = 0 Then '記入問題の場合
                ' Type 1 is a text-entry question, chosen by "T" or "t".
                Module1.Type = 1

                '解答の初期化
                For Counter = 0 To 7
                    For Counter2 = 0 To 9
                        TBAnswers(Counter, Counter2) = Nothing
                    Next
                Next
                'タグを検索
                For Counter = 0 To 7

                    ' Each field aN holds either a single answer at "aN" or alternatives at "aN.1"
                    ' to "aN.10". These go into columns 0 to 9 of row N-1.
                    Dim root As String
                    root = "ques" & CStr(Order(QuizNumber)) & "/a" & CStr(Counter + 1)
                    Dim AnswerText As String
                    AnswerText = QuizXml.Quiz(root)

                    If StrComp(AnswerText, "") <> 0 Then
                        TBAnswers(Counter, 0) = AnswerText
                    Else
                        ' If "aN.1" is empty, the field does not exist. For a1 this is fatal, and
                        ' for later fields it ends the search. An empty later alternative stops
                        ' collecting, and the alternatives already read are kept.
                        Counter2 = 1
                        Do
                            AnswerText = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/a" & CStr(Counter + 1) & "." & CStr(Counter2))
                            If StrComp(AnswerText, "") = 0 Then
                                If Counter2 = 1 Then
                                    If Counter = 0 Then
                                        MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/a... の参照エラーです。", MsgBoxStyle.Critical)
                                        Throw New Exception
                                    Else
                                        Exit For
                                    End If
                                Else
                                    Exit Do
                                End If
                            Else
                                TBAnswers(Counter, Counter2 - 1) = AnswerText
                            End If
                            Counter2 = Counter2 + 1
                        Loop While Counter2 <= 10
                    End If
                Next

                '解答欄の数を数える
                For Counter = 0 To 7
                    If StrComp(TBAnswers(Counter, 0), "") = 0 Then
                        Exit For
                    End If
                Next
                'テキストボックスを表示
                FMain.TextBox(Counter)

                'テキストボックスの数を保存
                TextBox_Num = Counter
            Else

                ' Type 2 shows answer buttons, chosen by "B" or "b".
                If StrComp(QType, "B") = 0 Or StrComp(QType, "b") = 0 Then
                    ' Button questions disable the score button, which was enabled above for every
                    ' question.
                    FMain.ToolBarButton4.Enabled = False
                    Module1.Type = 2    'ボタン
                    Dim RNum As Byte

                    ' Counts items i1 to i4 up to the first empty one. When all four are present,
                    ' the For ends at 5, which becomes 4 below.
                    For RNum = 1 To 4

                        Dim tmp As String
                        tmp = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/i" & CStr(RNum))
                        If StrComp(tmp, "") = 0 Then
                            Exit For
                        End If

                    Next
                    RNum = RNum - 1
                    ' At least two items are needed, so one item or none is fatal.
                    If RNum < 2 Then
                        '２個はボタンが必要です。
                        MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/i... の参照エラーです。", MsgBoxStyle.Critical)
                        Throw New Exception
                    End If
                    'ボタンを表示
                    If StrComp(QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/mode"), "standard") <> 0 Then
                        FMain.Button(RNum, True)
                    Else
                        FMain.Button(RNum, False)
                    End If

                    'ボタンの文字を挿入
                    For Counter = 0 To RNum - 1
                        FMain.Btn(Counter).Text = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/i" & CStr(Counter + 1))
                    Next
                    '正解番号
                    AnswerNumber = QuizXml.Quiz("ques" & CStr(Order(QuizNumber)) & "/num")
                    ' The correct button number must be between 1 and the number of buttons. With
                    ' 3 items, 1 to 3 pass.
                    If AnswerNumber < 1 Or AnswerNumber > RNum Then
                        MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/num の値が不正です。", MsgBoxStyle.Critical)
                        Throw New Exception
                    End If
                Else
                    ' Any type other than C, T or B is reported as a reference error and goes to
                    ' the outer Catch.
                    MsgBox("nordemex/quiz/ques" + CStr(Order(QuizNumber)) + "/t の参照エラーです。", MsgBoxStyle.Critical)
                    Throw New Exception

                End If
            End If

            '解答欄の記号を挿入
            Counter = 0
            ' Replaces each "@%N;" for N from 1 to 8 with " [mark] ", using AnswerMark(N-1). N
            ' moves on only when none are left, so every copy is replaced. In "x=@%1;" (length 6),
            ' the token is at 3, and 3+3 < 6 is false, so nothing follows the mark. In "x=@%1;y",
            ' Mid$ from 7 keeps "y".
            Do
                '@を検索
                Dim TheNumber As Integer
                TheNumber = InStr(Question, "@%" & CStr(Counter + 1) & ";")
                If TheNumber <> 0 Then
                    If TheNumber + 3 < Len(Question) Then
                        Question = Left$(Question, TheNumber - 1) + " [" + AnswerMark(Counter) + "] " + Mid$(Question, TheNumber + 4)
                    Else
                        Question = Left$(Question, TheNumber - 1) + " [" + AnswerMark(Counter) + "]"
                    End If
                Else
                    '無ければ次の番号
                    Counter = Counter + 1
                    If Counter > 7 Then Exit Do
                End If
            Loop

            '問題文
            FMain.RichTextBox1.Text = Question
            ' Shows the 1-based display position together with the question's number in the file.
            FMain.LabelNum.Text = "第" + CStr(QuizNumber + 1) + "問    (参照番号:" & CStr(Order(QuizNumber)) & ")"

            FMain.LabelRe.Visible = False
            ' When this position has been tried before, shows the score as Int(100*correct/tries).
            ' For 2 correct out of 3 tries, this is 66.
            If UserAnswer(QuizNumber, 1) <> 0 Then
                FMain.LabelRe.Visible = True
                FMain.LabelRe.Text = "再挑戦 ( " & Int(100 * UserAnswer(QuizNumber, 0) / UserAnswer(QuizNumber, 1)) & " 点" & ")"
            End If
            '補助ボタン
            FMain.OptionList.Items.Clear()
            '画像表示ボタンの挿入
            If StrComp(ToolPic(0), "") <> 0 Then
                ' Each helper entry is added only when its source is non-empty.
                FMain.OptionList.Items.Add("画像表示", 0)
            End If

            '動画再生ボタンの挿入
            If StrComp(Video, "") <> 0 Then
                FMain.OptionList.Items.Add("動画再生", 1)
            End If

            '音声再生ボタンの挿入
            If StrComp(Sound, "") <> 0 Then
                FMain.OptionList.Items.Add("音声再生", 2)
            End If

            If StrComp(ToolLongSentence, "") <> 0 Then
                FMain.OptionList.Items.Add("長文表示", 3)
            End If
            '大域変数に保存
            ToolVideo = Video
            ToolSound = Sound
            ' Row 0, column 0 holds the picture count as text. Rows 1 to n hold the file part
            ' before ";" and the caption after it. With "a.png;Map" in slot 0 and slot 1 empty,
            ' row 1 is ("a.png","Map") and the count is "1". With all ten slots filled, the count
            ' becomes "10".
            For Counter = 0 To 9

                Dim TheNumber2 As Byte
                TheNumber2 = InStr(ToolPic(Counter), ";")
                If TheNumber2 = 0 Then
                    ToolPicture(0, 0) = CStr(Counter)
                    Exit For
                Else
                    ToolPicture(Counter + 1, 0) = Left$(ToolPic(Counter), TheNumber2 - 1)
                    ToolPicture(Counter + 1, 1) = Right$(ToolPic(Counter), Len(ToolPic(Counter)) - TheNumber2)
                    ToolPicture(0, 0) = CStr(Counter + 1)

                End If
            Next


            Dim TimeLimitNumber As Integer
            ' A time that is not a number becomes 0. Zero or less falls back to 60: "30" gives 30,
            ' while "abc" or "-5" gives 60.
            Try
                TimeLimitNumber = CInt(Time)
            Catch
                TimeLimitNumber = 0
            End Try
            If TimeLimitNumber <= 0 Then TimeLimitNumber = 60
            FMain.StartTimer(TimeLimitNumber)
        Catch ex As Exception
            ' Any Throw above ends here. The quiz and form are cleared as in NewQuizSetting, and
            ' QuizAmount becomes 0.
            MsgBox("このファイルは、正式なあさもぎファイルでありません。", MsgBoxStyle.Critical)

            Info_Title = Nothing
            Info_Genre = Nothing
            Info_Number = Nothing
            Info_Copyright = Nothing
            Info_Author = Nothing
            Info_Trademark = Nothing
            Info_Comment = Nothing
            QuizAmount = 0
            UserAnswer = Nothing
            Setting_Dictionary = Nothing
            FMain.ToolBarButton3.Enabled = False
            FMain.ToolBarButton4.Enabled = False
            FMain.ToolBarButton5.Enabled = False
            FMain.ToolBarButton6.Enabled = False
            FMain.ToolBarButton7.Enabled = False
            FMain.ToolBarButton8.Enabled = False
            FMain.ToolBarButton9.Enabled = False
            FMain.LabelRe.Visible = False
            AMFile = Nothing
            RightFileName = Nothing
            FMain.Timer1.Enabled = False
            FMain.TimeBar.Value = 0
            FMain.TimeBar.Visible = False
            FMain.TimerPic.Visible = False
            FMain.LblTimeOut.Visible = False
            FMain.Text = "あさもぎ"
            FMain.LabelNum.Text = "あさもぎ（ひなた模擬試験ソフトウェア）"
            FMain.RichTextBox1.Text = ""
            FMain.OptionList.Items.Clear()
            FMain.ClearControl()

        End Try
    End Sub
End Class
