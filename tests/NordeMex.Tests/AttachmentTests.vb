''' <summary>
''' Checks the windows that the main form's option list opens for a question's attachments:
''' pictures, long text, sound and video. The shared constructor writes the attachment files once
''' into attach.files under Folder. Each quiz names that folder in its setfile element so that the
''' forms look for their files there. OpenItem focuses a list entry by its text and raises OnClick,
''' which opens the matching window.
''' </summary>
Public Class AttachmentTests

    ''' <summary>
    ''' The folder is created when the class is first used, before the shared constructor writes
    ''' into it.
    ''' </summary>
    Private Shared ReadOnly Files As String = Directory.CreateDirectory(Path.Combine(Folder, "attach.files")).FullName

    Shared Sub New()
        For Each Picture In {"a.png", "b.png"}
            ' a.png is 40 pixels wide and b.png is 20, so the tests can tell which picture is
            ' shown from its width.
            Using Image As New Bitmap(If(Picture = "a.png", 40, 20), 30)
                Image.Save(Path.Combine(Files, Picture), Imaging.ImageFormat.Png)
            End Using
        Next
        ' m.mid holds only the four-letter MIDI header text.
        File.WriteAllText(Path.Combine(Files, "m.mid"), "MThd")
        ' 0.3 s of 8 kHz 8-bit mono sound, and a 320 x 240 video of ten frames.
        Riff("s.wav", "WAVE", "fmt ", New Integer() {&H10001, 8000, 8000, &H80001}, "data", New Integer(599) {})
        ' In s.wav, 600 zero values make 2400 data bytes, and at 8000 bytes a second that is 0.3
        ' s. In v.avi, the 56-byte header values are 33333 microseconds per frame, then 10 frames,
        ' then a width of 320 and a height of 240, about 0.33 s in all.
        Riff("v.avi", "AVI ", "LIST", New Integer() {&H6C726468, &H68697661, 56, 33333, 0, 0, 0, 10, 0, 1, 0, 320, 240, 0, 0, 0, 0})
    End Sub

    ''' <summary>
    ''' Writes RIFF, a size field left at 0, and the form type. Each name and value-array pair then
    ''' becomes a chunk whose length is four bytes per value. Names must be four characters long and
    ''' each value part must be an Integer array.
    ''' </summary>
    Private Shared Sub Riff(ByVal Name As String, ByVal Form As String, ByVal ParamArray Chunks() As Object)
        Using Writer As New BinaryWriter(File.Create(Path.Combine(Files, Name)))
            Writer.Write("RIFF".ToCharArray()) : Writer.Write(0) : Writer.Write(Form.ToCharArray())
            For I As Integer = 0 To Chunks.Length - 1 Step 2
                Dim Values As Integer() = Chunks(I + 1)
                Writer.Write(CStr(Chunks(I)).ToCharArray()) : Writer.Write(Values.Length * 4)
                For Each Value As Integer In Values
                    Writer.Write(Value)
                Next
            Next
        End Using
    End Sub

    Private Shared Sub OpenItem(ByVal Name As String)
        ' Single throws if no entry, or more than one entry, has this text.
        FMain.OptionList.Items.Cast(Of ListViewItem)().Single(Function(Item) Item.Text = Name).Focused = True
        Raise(FMain.OptionList, "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub PicturesShowWithTheirCaptionsOneAfterAnother()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("attach1", "<setfile>attach.files</setfile>", "<t>B</t><q>絵</q><i1>a</i1><i2>b</i2><num>1</num><pic1>a.png;caption one</pic1><pic2>b.png;caption two</pic2><pic3>none.png;lost</pic3>"))
                   OpenItem("画像表示")
                   Dim Pictures As FormPicture = FMain.FPicture
                   Assert.Equal("caption one", Pictures.LblCaption.Text)
                   ' The first row shows a.png, which the width of 40 proves, and Before is
                   ' disabled at row 1.
                   Assert.Equal(40, Pictures.PictureBox1.Image.Width)
                   Assert.False(Pictures.BtnBefore.Enabled)
                   Pictures.BtnNext.PerformClick()
                   Assert.Equal("caption two", Pictures.LblCaption.Text)
                   Assert.Equal(20, Pictures.PictureBox1.Image.Width)
                   Pictures.BtnNext.PerformClick()
                   ' The third row is the last one and names a file that was never written. Next
                   ' is disabled, the box stays empty and exactly one message gives the full path.
                   Assert.False(Pictures.BtnNext.Enabled)
                   Assert.Null(Pictures.PictureBox1.Image)
                   Assert.Equal({Files & "\none.png を表示することができませんでした。"}, Messages.ToArray())

                   Pictures.Button1.PerformClick()
                   Assert.False(FMain.PictureOpen)
                   OpenItem("画像表示")
                   ' Closing cleared PictureOpen, so opening the item again creates a new form
                   ' instead of reusing the closed one.
                   Assert.NotSame(Pictures, FMain.FPicture)
                   FMain.FPicture.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLongTextOpensBesideTheQuestion()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("attach2", "<setfile>attach.files</setfile>", "<t>B</t><q>長文</q><i1>a</i1><i2>b</i2><num>1</num><ls>long</ls>"))
                   OpenItem("長文表示")
                   Dim Sentence As FormSentence = FMain.FSentence
                   Assert.Equal("長い文章です。", Sentence.RichTextBox1.Text)
                   Sentence.Button1.PerformClick()
                   Assert.False(FMain.SentenceOpen)
               End Sub)
    End Sub

    <Fact>
    Public Sub SoundPlaysPausesAndStops()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("attach3", "<setfile>attach.files</setfile>", "<t>B</t><q>音</q><i1>a</i1><i2>b</i2><num>1</num><snd>s.wav</snd>"))
                   OpenItem("音声再生")
                   Dim Sound As FormSound = FMain.FSound
                   Dim State = Function() {Sound.BtnStart.Enabled, Sound.BtnPause.Enabled, Sound.BtnStop.Enabled}
                   Assert.Equal({True, False, False}, State())
                   Sound.BtnStart.PerformClick()
                   Assert.Equal({False, True, True}, State())
                   Sound.BtnPause.PerformClick()
                   Assert.Equal({True, False, True}, State())
                   Sound.BtnStart.PerformClick()
                   Sound.BtnStop.PerformClick()
                   Assert.Equal({True, False, False}, State())
                   ' Played to its end (0.3 s), the buttons come back.
                   Sound.BtnStart.PerformClick()
                   ' The 0.3 s play time in the header runs out well within the three-second wait.
                   WaitFor(Function() Sound.BtnStart.Enabled, 3)
                   Assert.Equal({True, False, False}, State())
                   Sound.Close()
                   Assert.False(FMain.SoundOpen)
               End Sub)
    End Sub

    ''' <summary>
    ''' m.mid is refused for its type; gone.wav is never written, so opening it fails and the
    ''' message ends with its name.
    ''' </summary>
    <Theory>
    <InlineData("m.mid", "このアプリケーションは、MIDIファイルには対応していません。")>
    <InlineData("gone.wav", "\gone.wav を再生することができませんでした。")>
    Public Sub SoundThatCannotPlayIsRefused(ByVal Name As String, ByVal Message As String)
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("attach" & Name, "<setfile>attach.files</setfile>", "<t>B</t><q>音</q><i1>a</i1><i2>b</i2><num>1</num><snd>" & Name & "</snd>"))
                   OpenItem("音声再生")
                   FMain.FSound.Controls.OfType(Of Button)().Single(Function(b) b.Name = "BtnStart").PerformClick()
                   Assert.EndsWith(Message, Messages(0))
                   FMain.FSound.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub VideoKeepsItsProportions()
        Ui.Run(Sub()
                   OpenQuiz(QuizFile("attach5", "<setfile>attach.files</setfile>", "<t>B</t><q>動画</q><i1>a</i1><i2>b</i2><num>1</num><vid>v.avi</vid>"))
                   OpenItem("動画再生")
                   Dim Video As Form = FMain.FVideo
                   Assert.True(Video.Visible)
                   Video.Width = 400
                   ' 320 by 240 is 4:3, so a width of 400 gives a height of 300.
                   Assert.Equal(300, Video.Height)
                   Video.Close()
                   Assert.False(FMain.VideoOpen)
               End Sub)
    End Sub

End Class
