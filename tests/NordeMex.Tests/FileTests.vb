Imports Microsoft.Win32

''' <summary>
''' Saves and reopens challenge data, writes HTML reports, shows the information and version
''' dialogs, keeps settings in the registry, and sends the dictionary to a help viewer, all through
''' the main form's menus. Before each step that asks for a reply or a file name, Answers is filled
''' in the order the questions come. The tests then check Messages for what was shown.
''' </summary>
Public Class FileTests

    ''' <summary>
    ''' There are two answer buttons, and the second one, 4, is right.
    ''' </summary>
    Private Const Buttons As String = "<t>B</t><q>2 + 2 =</q><i1>3</i1><i2>4</i2><num>2</num><mode>standard</mode>"

    <Fact>
    Public Sub ChallengeDataIsSavedAndOpenedAgain()
        Dim Quiz As String = QuizFile("data", "<mode>standard</mode>", Buttons, Buttons, Buttons)
        Dim Data As String = Path.Combine(Folder, "data.amcd")
        Ui.Run(Sub()
                   OpenQuiz(Quiz)
                   ' Only question 2 is answered, and answered right, before the save.
                   FMain.MenuNextQ.PerformClick()
                   FMain.Btn(1).PerformClick()
                   Answers.Enqueue(Data)
                   FMain.MenuDataNameSave.PerformClick()
                   Assert.False(ChangeData)
                   ' The quiz path, the count, the order, the question shown, then each question's correct and answered counts.
                   Assert.Equal("""" & Quiz & """,3,1,2,3,2,0,0,1,1,0,0,", File.ReadAllText(Data).Replace(vbCrLf, "").Replace(vbLf, ""))

                   FMain.MenuNextQ.PerformClick()
                   FMain.Btn(0).PerformClick()
                   ' "Save changes?" Cancel keeps everything as it is.
                   Answers.Enqueue(DialogResult.Cancel)
                   FMain.MenuDataOpen.PerformClick()
                   Assert.Equal({"変更された挑戦データを保存しますか。"}, Messages.ToArray())
                   ' Cancel leaves PlayNumber on question 3, where the unsaved wrong answer was
                   ' given.
                   Assert.Equal(3S, PlayNumber)

                   ' No: the changes are dropped and the saved data comes back.
                   Answers.Enqueue(DialogResult.No)
                   Answers.Enqueue(Data)
                   FMain.MenuDataOpen.PerformClick()
                   ' The saved file puts the form back on question 2, and the wrong answer to
                   ' question 3 is gone, so its counts are 0,0.
                   Assert.Equal(2S, PlayNumber)
                   Assert.Equal("第2問    (参照番号:2)", FMain.LabelNum.Text)
                   Assert.Equal(New Byte() {1, 1, 0, 0}, {UserAnswer(1, 0), UserAnswer(1, 1), UserAnswer(2, 0), UserAnswer(2, 1)})

                   ' Save (Ctrl+S) writes to the same file without asking.
                   FMain.MenuNextQ.PerformClick()
                   FMain.Btn(1).PerformClick()
                   FMain.MenuDataSave.PerformClick()
                   ' Question 3 now stores 1 right of 1 in the same file.
                   Assert.EndsWith(",1,1,1,1,", File.ReadAllText(Data).Replace(vbCrLf, "").Replace(vbLf, ""))

                   ' "Save changes?" Yes with a save that fails: neither the other data is opened nor the program ended.
                   FMain.MenuBeforeQ.PerformClick()
                   FMain.Btn(0).PerformClick()
                   ' This path points into a folder that does not exist, so the save fails.
                   FilePath = Path.Combine(Folder, "gone", "data.amcd")
                   ' Data is queued for the open dialog but is never asked for, because the failed
                   ' save stops the open.
                   Answers.Enqueue(DialogResult.Yes) : Answers.Enqueue(Data)
                   FMain.MenuDataOpen.PerformClick()
                   Assert.StartsWith("予期せぬエラーにより、ファイルの保存に失敗しました。", Messages.Last())
                   Assert.Equal(2S, PlayNumber)
                   ' Clears the unused Data entry so that only the exit question's Yes is waiting.
                   Answers.Clear() : Answers.Enqueue(DialogResult.Yes)
                   FMain.MenuEnd.PerformClick()
                   Assert.True(FMain.Visible)
                   ' Cleared so that later steps and later tests are not asked to save these
                   ' changes.
                   ChangeData = False
               End Sub)
    End Sub

    <Fact>
    Public Sub DataOfAQuizWhoseQuestionCountChangedIsRefused()
        Dim Quiz As String = QuizFile("changed", "<mode>standard</mode>", Buttons, Buttons)
        Dim Data As String = Path.Combine(Folder, "changed.amcd")
        Ui.Run(Sub()
                   OpenQuiz(Quiz)
                   Answers.Enqueue(Data)
                   FMain.MenuDataNameSave.PerformClick()
                   ' Rewrites the same quiz file with three questions after data for two questions
                   ' was saved.
                   QuizFile("changed", "<mode>standard</mode>", Buttons, Buttons, Buttons)
                   ' Another quiz is open when the data is loaded, so the data must reopen the
                   ' changed quiz file it names.
                   OpenQuiz(QuizFile("other", "", Buttons))
                   Answers.Enqueue(Data)
                   FMain.MenuDataOpen.PerformClick()
                   Assert.Equal({"実行しようとしているクイズの問題数が変更されています。実行することができません。"}, Messages.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheHtmlReportHoldsTheChosenSections()
        Dim Report As String = Path.Combine(Folder, "report.html")
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("report", "<mode>standard</mode>", Buttons, QuizTests.Written))
                   FMain.Btn(1).PerformClick()
                   OnDialog(Of FormHTML)(Sub(Html)
                                             ' Unchecking Check3 leaves out the quiz-information
                                             ' section, as the last assertion shows.
                                             Html.Check3.Checked = False
                                             Answers.Enqueue(Report)
                                             Html.BtnStart.PerformClick()
                                             Html.BtnCancel.PerformClick()
                                         End Sub)
                   Click(FMain.ToolBarButton7)
                   Assert.Equal({"HTMLファイルの作成に成功しました。"}, Messages.ToArray())
                   Dim Text As String = File.ReadAllText(Report)
                   Assert.Contains("<title>report - あさもぎクイズファイル解答結果</title>", Text)
                   Assert.Contains("<p>[第1問]&nbsp;2 + 2 =&nbsp;((1))</p>", Text)
                   ' Question 2 was never answered, so it has no entry in the report.
                   Assert.DoesNotContain("[第2問]", Text)
                   Assert.Contains("<tr><td>第1問</td><td>1</td><td>1</td><td>1</td><td>100%</td></tr>", Text)
                   Assert.DoesNotContain("クイズファイルの情報", Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnExportAfterAFailedOneWritesOneDocument()
        Dim Report As String = Path.Combine(Folder, "again.html")
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("again", "", Buttons))
                   OnDialog(Of FormHTML)(Sub(Html)
                                             ' The first export targets a folder that does not
                                             ' exist, so it fails before the second export is
                                             ' tried.
                                             Answers.Enqueue(Path.Combine(Folder, "missing", "again.html"))
                                             Html.BtnStart.PerformClick()
                                             Answers.Enqueue(Report)
                                             Html.BtnStart.PerformClick()
                                             Html.BtnCancel.PerformClick()
                                         End Sub)
                   Click(FMain.ToolBarButton7)
                   Assert.Equal({"HTMLファイルの作成に失敗しました。", "HTMLファイルの作成に成功しました。"}, Messages.ToArray())
                   ' Counts the html openings in the file: exactly one means nothing from the
                   ' failed attempt went into the second file.
                   Assert.Equal(1, File.ReadAllText(Report).Split({"<html>"}, StringSplitOptions.None).Length - 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub QuizInformationAndVersionAreShown()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("info", "", Buttons, Buttons))
                   Dim Shown As String() = Nothing
                   OnDialog(Of FormFileInfo)(Sub(Info)
                                                 Shown = {Info.Title.Text, Info.Genre.Text, Info.Author.Text, Info.QAmount.Text}
                                                 Info.Button1.PerformClick()
                                             End Sub)
                   FMain.MenuFileInfo.PerformClick()
                   ' The question count is shown with a leading space, as " 2 問".
                   Assert.Equal({"info", "テスト", "作者", " 2 問"}, Shown)

                   Dim Version As String = Nothing
                   OnDialog(Of FormVersion)(Sub(About)
                                                Version = About.LblVer.Text
                                                About.Button1.PerformClick()
                                            End Sub)
                   FMain.MenuVersion.PerformClick()
                   Assert.Equal("1.0.0.0", Version)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptInTheRegistryAndReadAtTheNextStart()
        Ui.Run(Sub()
                   OnDialog(Of FormSetting)(Sub(Setting)
                                                Setting.CheckBoxSound.Checked = False
                                                Setting.ComboBox1.SelectedItem = "A"
                                                Setting.TimeOutCheck.Checked = True
                                                ' 1.5 is kept as 15 tenths, which is how Time10
                                                ' appears in the registry below.
                                                Setting.TimeOutNum.Value = 1.5D
                                                Setting.BtnOK.PerformClick()
                                            End Sub)
                   FMain.MenuOption.PerformClick()
                   Assert.Equal("A", AnswerMark(0))
                   Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Galvalio Software\Nordemex\System")
                   ' Sound is stored as upper-case FALSE while TimeOut is stored as True.
                   Assert.Equal({"FALSE", "A", "True", "15"}, {Key.GetValue("Sound"), Key.GetValue("AnswerMark"), Key.GetValue("TimeOut"), Key.GetValue("Time10")})

                   SoundMode = True : AnswerMark(0) = "ア" : TimeOut = False : Time10 = 10
                   Try
                       Dim Splash As New FormStart
                       Splash.Show()
                       ' The splash timer is switched off at once, so only the settings it read on
                       ' showing are checked.
                       Splash.Timer1.Enabled = False
                       Splash.Dispose()
                       ' Choosing A sets the whole mark list, so the eighth mark comes back as H.
                       Assert.Equal({"False", "H", "True", "15"}, {CStr(SoundMode), AnswerMark(7), CStr(TimeOut), CStr(Time10)})
                   Finally
                       ' Removes the key and restores the defaults, so the next test starts from
                       ' the defaults.
                       Registry.CurrentUser.DeleteSubKeyTree("Software\Galvalio Software\Nordemex\System")
                       TimeOut = False : Time10 = 10
                       For i As Integer = 0 To 7
                           ' Each default mark is taken from this string by its index, 0 to 7.
                           AnswerMark(i) = "アイウエオカキク"(i)
                       Next
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TheQuizDictionaryGoesToTheHelpViewer()
        Dim Seen As String = Path.Combine(Folder, "viewer.txt")
        Dim Viewer As String = HelpViewer(Seen)
        Ui.Run(Sub()
                   ' The viewer from HelpViewer(Seen) leaves the path it was given in Seen, which
                   ' the assertion below reads.
                   Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Viewer)
                   Try
                       Dim Quiz As String = QuizFile("dictionary", "<dictionary>words.chm</dictionary>", Buttons)
                       OpenQuiz(Quiz)
                       Assert.True(FMain.ToolBarButton3.Enabled)
                       FMain.MenuOpenDic.PerformClick()
                       WaitFor(Function() File.Exists(Seen))
                       ' The expected path is the quiz path minus its four-character extension,
                       ' followed by .files/words.chm.
                       Assert.Equal(Quiz.Substring(0, Quiz.Length - 4) & ".files/words.chm", File.ReadAllText(Seen).Trim())
                   Finally
                       ' Unset so that later tests do not start this viewer.
                       Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
                   End Try
               End Sub)
    End Sub

End Class
