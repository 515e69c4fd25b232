''' <summary>
''' Displays the application's product version on load; the button closes the form.
''' </summary>
Public Class FormVersion

    Private Sub FormVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ver As New System.Version(System.Windows.Forms.Application.ProductVersion)
        ' All four version parts are always printed, joined by dots.
        LblVer.Text = ver.Major & "." & ver.Minor & "." & ver.Build & "." & ver.Revision

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
