''' <summary>
''' Shows the explanation stored at nordemex/text/ followed by ToolExplain in the rich text box, and
''' closes with a message when reading the file fails.
''' </summary>
Public Class FormExplain

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub FormExplain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FExplain = Me
        RichTextBox1.Font = LongSentenceFont
        Dim A As New ClassXML
        Try
            ' XMLControl returns an empty string when no node matches, so a missing entry leaves
            ' the box blank instead of reaching the Catch.
            RichTextBox1.Text = A.XMLControl("text/" + ToolExplain)
        Catch
            MsgBox("解説の表示に失敗しました。", MsgBoxStyle.Critical)
            Me.Close()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
