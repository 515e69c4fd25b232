Imports System.Security.Cryptography

''' <summary>
''' Checks how a quiz file is loaded: question order, blank markers, decryption, and the refusal of
''' faulty questions or units.
''' </summary>
Public Class QuizTests

    ''' <summary>
    ''' A written question with two blanks, shown as [ア] and [イ]; the second blank has two answer
    ''' entries, a2.1 and a2.2.
    ''' </summary>
    Public Const Written As String = "<t>T</t><q>日本の首都は@%1;、一番高い山は@%2;です。</q><a1>東京</a1><a2.1>富士山</a2.1><a2.2>ふじさん</a2.2>"

    <Fact>
    Public Sub OpenQuizShowsTheFirstQuestionInFileOrder()
        Ui.Run(Sub()
                   ' Standard mode keeps the file order 1, 2, 3, and the window title becomes the
                   ' quiz title followed by " - あさもぎ".
                   OpenQuiz(QuizFile("open", "<mode>standard</mode>", Written, Written, Written))
                   Assert.Equal("open - あさもぎ", FMain.Text)
                   Assert.Equal(New Short() {1, 2, 3}, Order)
                   Assert.Equal("第1問    (参照番号:1)", FMain.LabelNum.Text)
                   Assert.Equal("日本の首都は [ア] 、一番高い山は [イ] です。", FMain.RichTextBox1.Text)
                   ' The second text box is visible because the question has two blanks.
                   Assert.True(FMain.TBox(1).Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutStandardModeTheOrderIsShuffled()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("random", "", Written, Written, Written, Written, Written))
                   ' Only a permutation of 1 to 5 is asserted; a shuffle may leave the order
                   ' unchanged, so no particular order is checked.
                   Assert.Equal(New Short() {1, 2, 3, 4, 5}, Order.OrderBy(Function(n) n).ToArray())
                   Assert.Equal("第1問    (参照番号:" & Order(0) & ")", FMain.LabelNum.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EncryptedQuizOpensOnlyWithItsPassword()
        Dim Plain As String = QuizFile("secret", "<mode>standard</mode>", Written)
        Dim Secret As String = Path.Combine(Folder, "secret-des.amq")
        ' The key and IV are both the ASCII bytes of the eight-character password typed later;
        ' eight bytes are what DES needs.
        Dim Des As New DESCryptoServiceProvider With {.Key = Text.Encoding.ASCII.GetBytes("pass1234"), .IV = Text.Encoding.ASCII.GetBytes("pass1234")}
        Using Output As New FileStream(Secret, FileMode.Create), Crypt As New CryptoStream(Output, Des.CreateEncryptor(), CryptoStreamMode.Write)
            Dim Data As Byte() = File.ReadAllBytes(Plain)
            Crypt.Write(Data, 0, Data.Length)
        End Using
        Ui.Run(Sub()
                   ' Each open needs two answers in order: the path for the file dialog, then the
                   ' password.
                   Answers.Enqueue(Secret) : Answers.Enqueue("wrong123")
                   FMain.MenuOpen.PerformClick()
                   Assert.Equal("このパスワードでファイルを開くことができません。", Messages(0))
                   Assert.Equal(0, QuizAmount)

                   Messages.Clear()
                   ' Cancelling the password is expected to give two messages, one for the file
                   ' and one for having no questions, and to leave the bare title.
                   Answers.Enqueue(Secret) : Answers.Enqueue(DialogResult.Cancel)
                   FMain.MenuOpen.PerformClick()
                   Assert.Equal({"あさもぎファイルを開きませんでした。", "実行する問題がありません。"}, Messages.ToArray())
                   Assert.Equal("あさもぎ", FMain.Text)

                   Answers.Enqueue(Secret) : Answers.Enqueue("pass1234")
                   FMain.MenuOpen.PerformClick()
                   Assert.Equal("正しいパスワードが入力されました。", Messages.Last())
                   Assert.Equal("secret - あさもぎ", FMain.Text)
                   Assert.Equal("日本の首都は [ア] 、一番高い山は [イ] です。", FMain.RichTextBox1.Text)
               End Sub)
    End Sub

    <Theory>
    <InlineData("<t>T</t><q></q><a1>x</a1>", "nordemex/quiz/ques1/q が空値です。")>
    <InlineData("<t>T</t><q>問</q>", "nordemex/quiz/ques1/a... の参照エラーです。")>
    <InlineData("<t>B</t><q>問</q><i1>a</i1><i2>b</i2><i3>c</i3><num>4</num>", "nordemex/quiz/ques1/num の値が不正です。")>
    <InlineData("<t>X</t><q>問</q>", "nordemex/quiz/ques1/t の参照エラーです。")>
    Public Sub AFaultyQuestionUnloadsTheQuiz(ByVal Question As String, ByVal Message As String)
        Ui.Run(Sub()
                   ' Builds the file name from both lengths, so the cases here each write a
                   ' different file.
                   OpenQuiz(QuizFile("faulty" & Message.Length & Question.Length, "", Question))
                   Assert.Equal({Message, "このファイルは、正式なあさもぎファイルでありません。"}, Messages.ToArray())
                   Assert.Equal(0, QuizAmount)
                   Assert.Null(AMFile)
                   Assert.False(FMain.ToolBarButton6.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub AListWhoseNumIsPastItsItemsIsRefused()
        Ui.Run(Sub()
                   ' num 3 with only two items is refused, and no question text is shown.
                   OpenQuiz(QuizFile("badlist", "", "<t>C</t><q>問</q><a1><num>3</num><i1>a</i1><i2>b</i2></a1>"))
                   Assert.Equal("nordemex/quiz/ques1/a1/num の値が不正です。", Messages(0))
                   Assert.Equal("", FMain.RichTextBox1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ABadUnitTurnsUnitModeAndScoringOff()
        Ui.Run(Sub()
                   ' Unit 21 is refused with one message. Unlike a faulty question, the quiz stays
                   ' loaded and its text is shown, with unit mode and ToolBarButton4 turned off.
                   OpenQuiz(QuizFile("badunit", "", "<t>C</t><q>問</q><a1><num>1</num><i1>a</i1></a1><a2><num>1</num><i1>b</i1></a2><unit>21</unit>"))
                   Assert.Equal({"nordemex/quiz/ques1/unit の値が不正です。"}, Messages.ToArray())
                   Assert.False(UnitMode)
                   Assert.False(FMain.ToolBarButton4.Enabled)
                   Assert.Equal("問", FMain.RichTextBox1.Text)
               End Sub)
    End Sub

End Class
