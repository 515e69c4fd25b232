''' <summary>
''' Shows the long text named by ToolLongSentence, read through ClassXML, in LongSentenceFont. A
''' failed read shows an error and closes the form, and closing clears FMain.SentenceOpen.
''' </summary>
Public Class FormSentence

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub FormSentence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBox1.Font = LongSentenceFont
        Dim A As New ClassXML
        Try
            ' The node path is "text/" followed by the name, so a name of long reads "text/long".
            RichTextBox1.Text = A.XMLControl("text/" + ToolLongSentence)
        Catch
            MsgBox("長文の表示に失敗しました。", MsgBoxStyle.Critical)
            Me.Close()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FormSentence_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.SentenceOpen = False
    End Sub

End Class
