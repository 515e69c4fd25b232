''' <summary>
''' Asks for a password. OK copies the typed text into FilePassword and sets PassFormOK to True.
''' Closing the form any other way leaves PassFormOK at the False set on load.
''' </summary>
Public Class FormPassword

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub FormPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cancel or closing the window leaves this False.
        PassFormOK = False
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        FilePassword = TextPassword.Text
        ' The flag is raised only after FilePassword is written, so a True flag always comes with
        ' this showing's text.
        PassFormOK = True
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

End Class
