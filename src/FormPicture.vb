''' <summary>
''' Shows the pictures listed in the shared ToolPicture table one at a time, each with its caption,
''' and steps between them with the Before and Next buttons. Row 0, column 0 holds the picture count
''' as text. Rows 1 to that count hold a file name in column 0, appended to the Setting_Setfile
''' folder path, and a caption in column 1. PicNumber keeps the shown row between clicks, and
''' closing the form clears FMain.PictureOpen.
''' </summary>
Public Class FormPicture

    '表示中の画像番号 (1から)
    Dim PicNumber As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub FormPicture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowPicture(1)
    End Sub

    ''' <summary>
    ''' Shows row n of ToolPicture: the file in the side-file folder and its caption.
    ''' </summary>
    Private Sub ShowPicture(ByVal n As Integer)
        PicNumber = n
        Dim Count As Integer = CInt(ToolPicture(0, 0))
        ' With a count of 3, row 1 disables Before and row 3 disables Next, so clicks, which move
        ' one row at a time, keep n within 1 to the count.
        BtnBefore.Enabled = n > 1
        BtnNext.Enabled = n < Count
        LblCaption.Text = ToolPicture(n, 1)
        ' The box is cleared first, so a file that fails to load leaves it empty instead of
        ' showing the previous picture.
        PictureBox1.Image = Nothing
        Dim Path As String = Setting_Setfile & ToolPicture(n, 0)
        Try
            ' A stream, not Image.FromFile, so the side-file folder's backslash path is taken.
            Using Stream As New System.IO.FileStream(Path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                ' The Bitmap copy keeps its own pixels, so the picture stays usable after the
                ' Using block closes the stream.
                PictureBox1.Image = New Bitmap(Image.FromStream(Stream))
            End Using
        Catch
            ' The message carries the full joined path, and the caption and button states already
            ' set for this row stay as they are.
            MsgBox(Path & " を表示することができませんでした。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub BtnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBefore.Click
        ShowPicture(PicNumber - 1)
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        ShowPicture(PicNumber + 1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FormPicture_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.PictureOpen = False
    End Sub

End Class
