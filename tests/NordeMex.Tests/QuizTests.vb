Public Class QuizTests

    Public Const Written As String = "<t>T</t><q>日本の首都は@%1;、一番高い山は@%2;です。</q><a1>東京</a1><a2.1>富士山</a2.1><a2.2>ふじさん</a2.2>"

    <Fact>
    Public Sub OpenQuizShowsTheFirstQuestionInFileOrder()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("open", "<mode>standard</mode>", Written, Written, Written))
                   Assert.Equal("open - あさもぎ", FMain.Text)
                   Assert.Equal(New Short() {1, 2, 3}, Order)
                   Assert.Equal("第1問    (参照番号:1)", FMain.LabelNum.Text)
                   Assert.Equal("日本の首都は [ア] 、一番高い山は [イ] です。", FMain.RichTextBox1.Text)
                   Assert.Equal(2, FMain.TBox.Count(Function(t) t IsNot Nothing AndAlso Not t.IsDisposed))
               End Sub)
    End Sub

End Class
