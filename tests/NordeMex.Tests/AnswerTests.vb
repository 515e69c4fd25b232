''' <summary>
''' Drives the main form through written, list, unit-list and button questions and checks how each
''' is scored. Every test runs inside Ui.Run, writes a quiz with QuizFile, opens it with OpenQuiz,
''' and then scores through the toolbar, the menu or a button click. Results are read from Mark,
''' LabelMark, the tool tips and UserAnswer. The time-limit tests change the shared TimeOut and
''' Time10 settings and put the defaults back in a Finally block, so later tests start from the same
''' state.
''' </summary>
Public Class AnswerTests

    ''' <summary>
    ''' There are two drop-down boxes. In the first, the second item, 青, is right; in the second,
    ''' the first item, 犬, is right.
    ''' </summary>
    Private Const List As String = "<t>C</t><q>@%1; と @%2;</q><a1><num>2</num><i1>赤</i1><i2>青</i2><i3>緑</i3><mode>standard</mode></a1><a2><num>1</num><i1>犬</i1><i2>猫</i2></a2>"
    ''' <summary>
    ''' There are two boxes offering the same three items, A, B and C. Their right answers, A and B,
    ''' are accepted in either order.
    ''' </summary>
    Private Const UnitList As String = "<t>C</t><q>順不同 @%1; @%2;</q><a1><num>1</num><i1>A</i1><i2>B</i2><i3>C</i3><mode>standard</mode></a1><a2><num>2</num><i1>A</i1><i2>B</i2><i3>C</i3><mode>standard</mode></a2><unit>12</unit>"
    ''' <summary>
    ''' There are three answer buttons, and the second one, 4, is right.
    ''' </summary>
    Private Const Buttons As String = "<t>B</t><q>2 + 2 =</q><i1>3</i1><i2>4</i2><i3>5</i3><num>2</num><mode>standard</mode>"

    <Fact>
    Public Sub WrittenAnswersAreScoredWithMarksAndTheRightAnswerFilledIn()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("written", "<mode>standard</mode>", QuizTests.Written, QuizTests.Written))
                   FMain.TBox(0).Text = "大阪"
                   FMain.TBox(1).Text = "ふじさん"
                   Click(FMain.ToolBarButton4)
                   ' 大阪 is wrong, so the box is refilled with the right answer in red and the
                   ' user's answer moves into the tool tip.
                   Assert.Equal({"wrong", "right"}, {Mark(0), Mark(1)})
                   Assert.Equal("東京", FMain.TBox(0).Text)
                   Assert.Equal(Color.Red, FMain.TBox(0).ForeColor)
                   ' One right box out of two gives 50 points.
                   Assert.Equal("50 点", FMain.LabelMark.Text)
                   Assert.Equal("<<<解答>>>" & vbCr & "｢東京｣" & vbCr & vbCr & "<あなたの答え>" & vbCr & "｢大阪｣", FMain.ToolTip1.GetToolTip(FMain.TBox(0)))
                   Assert.False(FMain.ToolBarButton4.Enabled)
                   Assert.True(ChangeData)

                   ' The second question is unanswered, so it shows no retry label; going back to
                   ' the first question shows the label with its earlier score.
                   FMain.MenuNextQ.PerformClick()
                   Assert.False(FMain.LabelRe.Visible)
                   FMain.MenuBeforeQ.PerformClick()
                   Assert.Equal("再挑戦 ( 50 点)", FMain.LabelRe.Text)
                   Assert.True(FMain.LabelRe.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyAnswerIsNeverRightAndTheFirstScoreIsKept()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("empty", "<mode>standard</mode>", QuizTests.Written))
                   FMain.TBox(0).Text = "東京"
                   FMain.MenuCheck.PerformClick()
                   Assert.Equal({"right", "wrong"}, {Mark(0), Mark(1)})
                   Assert.Equal("富士山", FMain.TBox(1).Text)
                   ' UserAnswer holds the right count and the box count for each question, here 1
                   ' of 2.
                   Assert.Equal(New Byte() {1, 2}, {UserAnswer(0, 0), UserAnswer(0, 1)})

                   ' Asked again and answered in full, the question keeps its first score.
                   Dim Again As New ClassSystem
                   ' This asks question 1 again directly by its zero-based index, the same way the
                   ' search list does.
                   Again.QuizSetting(0)
                   FMain.TBox(0).Text = "東京"
                   FMain.TBox(1).Text = "富士山"
                   FMain.MenuCheck.PerformClick()
                   ' The retry shows 100 points, but the stored counts below stay at the first
                   ' attempt's 1 of 2.
                   Assert.Equal("100 点", FMain.LabelMark.Text)
                   Assert.Equal(New Byte() {1, 2}, {UserAnswer(0, 0), UserAnswer(0, 1)})
               End Sub)
    End Sub

    <Fact>
    Public Sub ListAnswersAreScoredAndLockedAfterwards()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("list", "<mode>standard</mode>", List))
                   Assert.Equal({"赤", "青", "緑"}, FMain.CBox(0).Items.Cast(Of String)().ToArray())
                   FMain.CBox(0).SelectedItem = "青"
                   FMain.CBox(1).SelectedItem = "猫"
                   Click(FMain.ToolBarButton4)
                   Assert.Equal({"right", "wrong"}, {Mark(0), Mark(1)})
                   Assert.Equal("犬", FMain.CBox(1).Text)
                   Assert.Equal(Color.Red, FMain.CBox(1).ForeColor)
                   Assert.Equal("50 点", FMain.LabelMark.Text)
                   Assert.Equal("<あなたの答え>" & vbCr & "｢猫｣", FMain.ToolTip1.GetToolTip(FMain.CBox(1)))
                   ' After scoring, another pick goes back to the right answer.
                   FMain.CBox(0).SelectedItem = "緑"
                   Assert.Equal("青", FMain.CBox(0).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnitListsTakeAnyOrderAndCountEachAnswerOnce()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("unit", "<mode>standard</mode>", UnitList, UnitList, UnitList))
                   Assert.True(UnitMode)
                   FMain.CBox(0).SelectedItem = "B"
                   FMain.CBox(1).SelectedItem = "A"
                   FMain.MenuCheck.PerformClick()
                   Assert.Equal({"right", "right"}, {Mark(0), Mark(1)})
                   Assert.Equal("100 点", FMain.LabelMark.Text)
                   ' After scoring, another pick in the last box goes back to that box's own answer.
                   FMain.CBox(1).SelectedItem = "C"
                   Assert.Equal("B", FMain.CBox(1).Text)

                   ' With A in both boxes, only one of them can count. The second box is marked
                   ' wrong and given B, the answer that is left over.
                   FMain.MenuNextQ.PerformClick()
                   FMain.CBox(0).SelectedItem = "A"
                   FMain.CBox(1).SelectedItem = "A"
                   FMain.MenuCheck.PerformClick()
                   Assert.Equal({"right", "wrong"}, {Mark(0), Mark(1)})
                   Assert.Equal("B", FMain.CBox(1).Text)
                   Assert.Equal("50 点", FMain.LabelMark.Text)
                   Assert.EndsWith("順不同の問題です。", FMain.ToolTip1.GetToolTip(FMain.CBox(1)))

                   ' A wrong first box is given the answer that no right box holds.
                   FMain.MenuNextQ.PerformClick()
                   FMain.CBox(0).SelectedItem = "C"
                   FMain.CBox(1).SelectedItem = "A"
                   FMain.MenuCheck.PerformClick()
                   Assert.Equal({"wrong", "right"}, {Mark(0), Mark(1)})
                   Assert.Equal({"B", "A"}, {FMain.CBox(0).Text, FMain.CBox(1).Text})
                   Assert.Equal("<あなたの答え>" & vbCr & "｢C｣" & vbCr & vbCr & "順不同の問題です。", FMain.ToolTip1.GetToolTip(FMain.CBox(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub AButtonIsScoredAsSoonAsItIsClicked()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("buttons", "<mode>standard</mode>", Buttons, Buttons))
                   Assert.Equal({"3", "4", "5"}, {FMain.Btn(0).Text, FMain.Btn(1).Text, FMain.Btn(2).Text})
                   ' Button questions have no check step: the toolbar check button stays disabled
                   ' and the click itself scores.
                   Assert.False(FMain.ToolBarButton4.Enabled)
                   FMain.Btn(0).PerformClick()
                   ' The clicked wrong button and the right button are both marked, and the third
                   ' button is left unmarked.
                   Assert.Equal({"wrong", "right", Nothing}, {Mark(0), Mark(1), Mark(2)})
                   Assert.Equal("0 点", FMain.LabelMark.Text)
                   Assert.False(FMain.Btn(1).Enabled)

                   FMain.MenuNextQ.PerformClick()
                   FMain.Btn(1).PerformClick()
                   Assert.Equal({Nothing, "right", Nothing}, {Mark(0), Mark(1), Mark(2)})
                   Assert.Equal("100 点", FMain.LabelMark.Text)
                   ' Question 1 stores 0 right of 1 and question 2 stores 1 right of 1.
                   Assert.Equal(New Byte() {0, 1, 1, 1}, {UserAnswer(0, 0), UserAnswer(0, 1), UserAnswer(1, 0), UserAnswer(1, 1)})
               End Sub)
    End Sub

    <Fact>
    Public Sub AnExplanationOpensAfterScoring()
        Ui.Run(Sub()
                   ' The empty second argument leaves the quiz without a mode element.
                   OpenQuiz(QuizFile("explain", "", Buttons & "<exp>why</exp>"))
                   FMain.Btn(1).PerformClick()
                   Assert.Equal("解説の文です。", FExplain.RichTextBox1.Text)
                   Assert.True(FExplain.Visible)
                   ' The explanation form is closed so that the next test starts without it.
                   FExplain.Button1.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTimeLimitScoresTheAnswerWhenItRunsOut()
        Ui.Run(Sub()
                   ' Time10 counts tenths, so 15 means 1.5 times the question's time.
                   TimeOut = True : Time10 = 15
                   Try
                       OpenQuiz(QuizFile("timed", "", QuizTests.Written & "<time>30</time>"))
                       Assert.True(FMain.TimeBar.Visible)
                       Assert.Equal(45, FMain.TimeBar.Maximum)
                       FMain.TBox(0).Text = "東京"
                       ' Moving the bar to one step short of its maximum of 45 is expected to
                       ' bring the time-out within the three-second wait.
                       FMain.TimeBar.Value = 44
                       WaitFor(Function() FMain.LblTimeOut.Visible AndAlso FMain.LabelMark.Visible, 3)
                       ' Only the first of the two boxes was filled in, so the time-out scores 50
                       ' points.
                       Assert.Equal("50 点", FMain.LabelMark.Text)
                       Assert.False(FMain.Timer1.Enabled)
                   Finally
                       TimeOut = False : Time10 = 10
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Worked from the data: 30 s × 1.5 gives 45, and 2 s × 1.0 gives 2, which is raised to the
    ''' five-second floor. With a multiplier of 2.0, both 0 and Integer.MaxValue give 120.
    ''' </summary>
    <Theory>
    <InlineData(30, 15, 45)>
    <InlineData(2, 10, 5)>
    <InlineData(0, 20, 120)>
    <InlineData(Integer.MaxValue, 20, 120)>
    Public Sub TheTimeLimitIsTheTimeTimesTheMultiplierAtLeastFiveSeconds(ByVal Time As Integer, ByVal Tenths As Integer, ByVal Seconds As Integer)
        Ui.Run(Sub()
                   TimeOut = True : Time10 = Tenths
                   Try
                       FMain.StartTimer(Time)
                       Assert.Equal(Seconds, FMain.TimeBar.Maximum)
                   Finally
                       TimeOut = False : Time10 = 10
                       ' Stops the timer that StartTimer began, so it does not run on into other
                       ' tests.
                       FMain.TimerReset()
                   End Try
               End Sub)
    End Sub

End Class
