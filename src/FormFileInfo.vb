''' <summary>
''' Shows the current quiz file's details in labels when the form loads, gives each label a tooltip
''' repeating its text, and closes on the button click.
''' </summary>
Public Class FormFileInfo

    Private Sub FormFileInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        File.Text = RightFileName
        Title.Text = Info_Title
        Genre.Text = Info_Genre
        Number.Text = Info_Number
        Copyright.Text = Info_Copyright
        Author.Text = Info_Author
        TradeMark.Text = Info_Trademark
        Comment.Text = Info_Comment
        ' The & operator turns the count into text, so 30 becomes " 30 問".
        QAmount.Text = " " & QuizAmount & " 問"

        ' Tooltips are set after the texts so each one shows its label's final text, including the
        ' formatted count.
        ToolTip1.SetToolTip(File, File.Text)
        ToolTip1.SetToolTip(Title, Title.Text)
        ToolTip1.SetToolTip(Genre, Genre.Text)
        ToolTip1.SetToolTip(Number, Number.Text)
        ToolTip1.SetToolTip(Copyright, Copyright.Text)
        ToolTip1.SetToolTip(Author, Author.Text)
        ToolTip1.SetToolTip(TradeMark, TradeMark.Text)
        ToolTip1.SetToolTip(Comment, Comment.Text)
        ToolTip1.SetToolTip(QAmount, QAmount.Text)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

End Class
