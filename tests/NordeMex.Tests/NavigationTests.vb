''' <summary>
''' Drives the running main window through the Ui module. Each test opens a generated quiz with
''' OpenQuiz inside Ui.Run, then clicks menu items, toolbar buttons and dialog buttons, and checks
''' labels, program globals and the clipboard. A dialog is answered by queuing an entry in Answers
''' before the click that opens it. Message box texts gather in Messages in the order they were
''' shown, so the tests can compare them as an array. Buttons is a two-choice question that the
''' tests take to be right when the second button is pressed. With List and QuizTests.Written it
''' gives the three question types the searches tell apart.
''' </summary>
Public Class NavigationTests

    Private Const Buttons As String = "<t>B</t><q>2 + 2 =</q><i1>3</i1><i2>4</i2><num>2</num><mode>standard</mode>"
    ''' <summary>
    ''' A list question with one blank and two list items; num 1 is within the two items, so it
    ''' loads without the refusal AListWhoseNumIsPastItsItemsIsRefused expects.
    ''' </summary>
    Private Const List As String = "<t>C</t><q>@%1;</q><a1><num>1</num><i1>赤</i1><i2>青</i2></a1>"

    <Fact>
    Public Sub PreviousAndNextStopAtTheEnds()
        ' Standard mode keeps the file order, so the reference number in the label always equals
        ' the question number here.
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("moves", "<mode>standard</mode>", Buttons, Buttons, Buttons))
                   ' At question 1 only the forward button (ToolBarButton6) is enabled; at
                   ' question 3 only the back button (ToolBarButton5) is.
                   Assert.Equal({False, True}, {FMain.ToolBarButton5.Enabled, FMain.ToolBarButton6.Enabled})
                   ' A toolbar click and then a menu click each move one step, 1 to 2 to 3.
                   Click(FMain.ToolBarButton6)
                   FMain.MenuNextQ.PerformClick()
                   Assert.Equal("第3問    (参照番号:3)", FMain.LabelNum.Text)
                   Assert.Equal({True, False}, {FMain.ToolBarButton5.Enabled, FMain.ToolBarButton6.Enabled})
                   ' One more Next at the last question must leave PlayNumber at 3 rather than
                   ' pass the end; the two Back steps and a third likewise stop at 1.
                   FMain.MenuNextQ.PerformClick()
                   Assert.Equal(3S, PlayNumber)
                   Click(FMain.ToolBarButton5)
                   FMain.MenuBeforeQ.PerformClick()
                   Assert.Equal(1S, PlayNumber)
                   FMain.MenuBeforeQ.PerformClick()
                   Assert.Equal("第1問    (参照番号:1)", FMain.LabelNum.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FindByReferenceOrQuestionNumber()
        Ui.Run(Sub()
                   ' No mode is set, so the order is shuffled, and a question's reference number
                   ' and its position differ in general.
                   OpenQuiz(QuizFile("find", "", Buttons, Buttons, Buttons, Buttons))
                   ' MenuItemFind takes a reference number, so the test checks Order at the new
                   ' position instead of PlayNumber itself.
                   Answers.Enqueue("3")
                   FMain.MenuItemFind.PerformClick()
                   Assert.Equal(3S, Order(PlayNumber - 1))
                   Assert.EndsWith("(参照番号:3)", FMain.LabelNum.Text)

                   Answers.Enqueue("2")
                   ' MenuItemFind2 takes a position: asking for 2 shows question 2 with whatever
                   ' reference Order(1) holds.
                   FMain.MenuItemFind2.PerformClick()
                   Assert.Equal("第2問    (参照番号:" & Order(1) & ")", FMain.LabelNum.Text)

                   ' Reference 5 is past the four questions and position 0 is below 1, and each
                   ' shows its own message. Exactly two messages are expected, so the non-numeric
                   ' 二 is expected to show none. None of the three moves away from question 2.
                   Answers.Enqueue("5")
                   FMain.MenuItemFind.PerformClick()
                   Answers.Enqueue("0")
                   FMain.MenuItemFind2.PerformClick()
                   Answers.Enqueue("二")
                   FMain.MenuItemFind2.PerformClick()
                   Assert.Equal({"参照番号が正しくありません。", "問題番号が正しくありません。"}, Messages.ToArray())
                   Assert.Equal(2S, PlayNumber)
               End Sub)
    End Sub

    <Fact>
    Public Sub DetailedSearchListsTheQuestionsThatMeetTheConditions()
        Ui.Run(Sub()
                   ' One question of each type, T (written), C (list) and B (buttons), so the type
                   ' condition can split them.
                   OpenQuiz(QuizFile("search", "<mode>standard</mode>", QuizTests.Written, List, Buttons))
                   ' Question 1 gets only its first blank filled and checked, question 2 is
                   ' skipped, and question 3 gets the right button. This gives answered and
                   ' unanswered questions and different rates to search on.
                   FMain.TBox(0).Text = "東京"
                   FMain.MenuCheck.PerformClick()
                   FMain.MenuNextQ.PerformClick()
                   FMain.MenuNextQ.PerformClick()
                   FMain.Btn(1).PerformClick()

                   FMain.MenuItemResearch.PerformClick()
                   Dim Conditions As FormSearch = Application.OpenForms.OfType(Of FormSearch)().Single()
                   ' Sets some conditions, runs the search and returns the first three characters
                   ' of each result, such as 第1問. An empty result must come with the no-match
                   ' label. BtnBack must bring the conditions form back, so the same form serves
                   ' every search.
                   Dim Found = Function(Pick As Action)
                                   Pick()
                                   Conditions.BtnSearch.PerformClick()
                                   Dim Result As FormSearchList = Application.OpenForms.OfType(Of FormSearchList)().Single()
                                   Dim Items As String() = Result.ListBox1.Items.Cast(Of String)().Select(Function(t) t.Substring(0, 3)).ToArray()
                                   If Items.Length = 0 Then Assert.Equal("条件に合う問題はありません。", Result.LblResult.Text)
                                   Result.BtnBack.PerformClick()
                                   Assert.True(Conditions.Visible)
                                   Return Items
                               End Function
                   ' RadioButton2 is expected to pick the answered questions 1 and 3, and
                   ' RadioButton1 the unanswered question 2.
                   Assert.Equal({"第1問", "第3問"}, Found(Sub() Conditions.RadioButton2.Checked = True))
                   Assert.Equal({"第2問"}, Found(Sub() Conditions.RadioButton1.Checked = True))
                   ' Conditions stay set between searches, so each check box is cleared again
                   ' before the next one is tried.
                   Conditions.RadioButton3.Checked = True
                   ' A rate of 60 to 100 keeps only question 3. Question 1 had only one of its two
                   ' blanks filled, and the test expects it to fall outside the range.
                   Assert.Equal({"第3問"}, Found(Sub()
                                                   Conditions.CheckBox1.Checked = True
                                                   Conditions.RateLess.Value = 100
                                                   Conditions.RateMore.Value = 60
                                               End Sub))
                   Conditions.CheckBox1.Checked = False
                   Conditions.RadioButton3.Checked = True
                   ' The range 2 to 8 on CheckBox3 is expected to keep only question 1.
                   Assert.Equal({"第1問"}, Found(Sub()
                                                   Conditions.CheckBox3.Checked = True
                                                   Conditions.QuesLess.Value = 8
                                                   Conditions.QuesMore.Value = 2
                                               End Sub))
                   Conditions.CheckBox3.Checked = False
                   ' An answer range of exactly 2 to 2 is expected to match nothing, which also
                   ' exercises the empty-result label inside Found.
                   Assert.Empty(Found(Sub()
                                          Conditions.CheckBox4.Checked = True
                                          Conditions.AnsLess.Value = 2
                                          Conditions.AnsMore.Value = 2
                                      End Sub))
                   Conditions.CheckBox4.Checked = False
                   ' The combined list-or-button type selects questions 2 and 3 and leaves out the
                   ' written question 1.
                   Assert.Equal({"第2問", "第3問"}, Found(Sub()
                                                           Conditions.CheckBox2.Checked = True
                                                           Conditions.ComboBox1.SelectedItem = "リスト選択・ボタン選択"
                                                       End Sub))

                   ' Runs the type search once more and leaves the result list open. Showing its
                   ' first entry must jump to question 2. Closing the list must also close the
                   ' conditions form.
                   Conditions.BtnSearch.PerformClick()
                   Dim Results As FormSearchList = Application.OpenForms.OfType(Of FormSearchList)().Single()
                   Results.ListBox1.SelectedIndex = 0
                   Results.BtnShow.PerformClick()
                   Assert.Equal("第2問    (参照番号:2)", FMain.LabelNum.Text)
                   Results.BtnClose.PerformClick()
                   Assert.Empty(Application.OpenForms.OfType(Of FormSearch)())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheToolbarOpensTheSearchConditions()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("searchbar", "", Buttons))
                   Dim Shown As Boolean
                   ' The handler is queued before the toolbar click because it only runs once
                   ' FormSearch is shown. Cancelling closes the form so the click can return;
                   ' Shown records that the form was reached at all.
                   OnDialog(Of FormSearch)(Sub(Conditions)
                                               Shown = True
                                               Conditions.BtnCancel.PerformClick()
                                           End Sub)
                   Click(FMain.ToolBarButton9)
                   Assert.True(Shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheGraphScrollsPastTenQuestionsAndItsButtonsShowAQuestion()
        Ui.Run(Sub()
                   ' Twelve questions, more than the ten the graph shows at once, so its scroll
                   ' bar has somewhere to go.
                   OpenQuiz(QuizFile("graph", "<mode>standard</mode>", Enumerable.Repeat(Buttons, 12).ToArray()))
                   ' Question 1 gets the wrong button and question 2 the right one, giving the
                   ' rates of 0 and 100 used in the gauge figure below.
                   FMain.Btn(0).PerformClick()
                   FMain.MenuNextQ.PerformClick()
                   FMain.Btn(1).PerformClick()
                   Dim Gauge As Integer, Labels As String()
                   ' The values are copied into locals inside the dialog handler and asserted only
                   ' after MenuGraph returns, once the graph has been dealt with.
                   OnDialog(Of FormGraph)(Sub(Graph)
                                              Gauge = Field(Graph, "AllRate")
                                              ' Setting Value alone raises no Scroll event, so
                                              ' OnScroll is raised by hand. After scrolling, the
                                              ' ten labels read 3 to 12.
                                              Graph.Scroll.Value = Graph.Scroll.Maximum
                                              Raise(Graph.Scroll, "OnScroll", EventArgs.Empty)
                                              Labels = CType(Field(Graph, "Labels"), Label()).Select(Function(l) l.Text).ToArray()
                                              ' The 表示 button with TabIndex 9 pairs here with
                                              ' Labels(9), so pressing it is expected to show
                                              ' question 12.
                                              Graph.Controls.OfType(Of Button)().First(Function(b) b.Text = "表示" AndAlso b.TabIndex = 9).PerformClick()
                                          End Sub)
                   FMain.MenuGraph.PerformClick()
                   ' Rates 0 and 100 average 50, and 1 of 2 overall is 50: 250 - 50 x 2.5.
                   Assert.Equal(125, Gauge)
                   Assert.Equal("3", Labels(0))
                   Assert.Equal("12", Labels(9))
                   Assert.Equal("第12問    (参照番号:12)", FMain.LabelNum.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheQuestionTextMenuCopiesAndEmphasises()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("menu", "", Buttons))
                   ' MenuAllCopy copies the whole question text, while MenuCopy copies only the
                   ' one-character selection made just before it.
                   FMain.MenuAllCopy.PerformClick()
                   Assert.Equal("2 + 2 =", Clipboard.GetText())
                   FMain.RichTextBox1.Select(0, 1)
                   FMain.MenuCopy.PerformClick()
                   Assert.Equal("2", Clipboard.GetText())
                   ' Emphasis turns the selection yellow and italic; clearing it sets the colour
                   ' back to white.
                   FMain.MenuEm.PerformClick()
                   Assert.Equal(Color.Yellow, FMain.RichTextBox1.SelectionColor)
                   Assert.True(FMain.RichTextBox1.SelectionFont.Italic)
                   FMain.MenuClearEm.PerformClick()
                   Assert.Equal(Color.White, FMain.RichTextBox1.SelectionColor)
               End Sub)
    End Sub

End Class
