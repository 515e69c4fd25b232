Imports Microsoft.Win32

Public Class StartTests

    ''' <summary>
    ''' The built program, found five directories above the test binaries; the command-line tests
    ''' run it as a separate process.
    ''' </summary>
    Private Shared ReadOnly Program As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "src", "bin", "Release", "net48", "NordeMex.exe"))
    Private Const Question As String = "<t>B</t><q>2 + 2 =</q><i1>3</i1><i2>4</i2><num>2</num><mode>standard</mode>"

    <Fact>
    Public Sub TheSplashReadsTheSettingsThenOpensTheMainWindow()
        Ui.Run(Sub()
                   ' The splash reads these values from the current user's registry as it is
                   ' shown, so they are written before FormStart is created.
                   Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System")
                   Key.SetValue("Sound", "FALSE") : Key.SetValue("AnswerMark", "①") : Key.SetValue("TimeOut", "True") : Key.SetValue("Time10", "20")
                   Key = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\QFont")
                   Key.SetValue("Bold", "FALSE") : Key.SetValue("Italic", "TRUE") : Key.SetValue("Size", "12")
                   Try
                       Dim Splash As New FormStart
                       Splash.Show()
                       ' The single stored mark ① is expected to become a series of marks, so the
                       ' eighth is ⑧.
                       Assert.Equal({"False", "①", "⑧", "True", "20"}, {CStr(SoundMode), AnswerMark(0), AnswerMark(7), CStr(TimeOut), CStr(Time10)})
                       Assert.Equal({"False", "True", "12"}, {CStr(QuestionFont.Bold), CStr(QuestionFont.Italic), CStr(QuestionFont.Size)})
                       Dim Main As FormMain = Nothing
                       ' Ui already opened FMain, so this waits up to 5 s for a second FormMain
                       ' that this splash opens.
                       WaitFor(Function()
                                   Main = Application.OpenForms.OfType(Of FormMain)().FirstOrDefault(Function(f) f IsNot FMain)
                                   Return Main IsNot Nothing AndAlso Main.Visible
                               End Function, 5)
                       Assert.False(Splash.Visible)
                       Main.Dispose()

                       ' With nothing stored, the defaults.
                       Registry.CurrentUser.DeleteSubKeyTree("Software\Galvalio Software\Nordemex\System")
                       Splash = New FormStart
                       Splash.Show()
                       ' Stopping Timer1 keeps this splash from opening another main window; only
                       ' the defaults it has read are checked.
                       Splash.Timer1.Enabled = False
                       Splash.Dispose()
                       Assert.Equal({"True", "ア", "False", "10"}, {CStr(SoundMode), AnswerMark(0), CStr(TimeOut), CStr(Time10)})
                       Assert.Equal({"True", "False", "15.75"}, {CStr(QuestionFont.Bold), CStr(QuestionFont.Italic), CStr(QuestionFont.Size)})
                       Assert.False(LongSentenceFont.Bold)
                   Finally
                       ' The settings are globals shared with later tests on the same thread, so
                       ' the registry key is removed and TimeOut and Time10 are reset even when an
                       ' assertion fails.
                       Registry.CurrentUser.DeleteSubKeyTree("Software\Galvalio Software\Nordemex\System", False)
                       TimeOut = False : Time10 = 10
                   End Try
               End Sub)
    End Sub

    Private Shared Function Start(ByVal Arguments As String, Optional ByVal Viewer As String = "") As Process
        ' UseShellExecute must be False for EnvironmentVariables to apply. MONO_HELP_VIEWER is
        ' empty unless a test passes a viewer script.
        Dim Info As New ProcessStartInfo("mono", """" & Program & """ " & Arguments) With {.UseShellExecute = False}
        Info.EnvironmentVariables("MONO_HELP_VIEWER") = Viewer
        Return Process.Start(Info)
    End Function

    ''' <summary>Waits for a window of the program by its title and gives its id.</summary>
    Private Shared Function WindowOf(ByVal Title As String) As String
        ' --sync blocks until a matching window exists. After 20 s the search is killed, and
        ' ReadLine then gives Nothing, which the callers' checks catch.
        Dim Search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name """ & Title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        If Not Search.WaitForExit(20000) Then Search.Kill()
        Return Search.StandardOutput.ReadLine()
    End Function

    ''' <summary>Types keys into the window of that title (Mono gives a form two X windows of its title).</summary>
    Private Shared Sub Press(ByVal Title As String, ByVal ParamArray Keys() As String)
        ' Waits for the window first, because the search below without --sync returns at once.
        WindowOf(Title)
        For Each Window As String In XDo("search --onlyvisible --name """ & Title & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            XDo("windowfocus --sync " & Window)
            For Each Key As String In Keys
                XDo("key --window " & Window & " " & Key)
                ' The pause gives the program time to handle each key before the next is sent.
                Threading.Thread.Sleep(300)
            Next
        Next
    End Sub

    Private Shared Function XDo(ByVal Arguments As String) As String
        Dim Command As Process = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reads all the output before waiting, so a full output pipe cannot keep xdotool from
        ' exiting.
        Dim Output As String = Command.StandardOutput.ReadToEnd()
        Command.WaitForExit()
        Return Output
    End Function

    <Fact>
    Public Sub AQuizOrChallengeDataOnTheCommandLineIsOpened()
        Dim Quiz As String = QuizFile("command", "<mode>standard</mode>", Question, Question)
        Dim Data As String = Path.Combine(Folder, "command.amcd")
        ' The challenge data names another quiz file, in quotes, before its numbers; the window
        ' title shows which quiz was opened.
        File.WriteAllText(Data, """" & QuizFile("commanddata", "", Question, Question) & """,2,2,1,2,0,0,1,1,")
        For Each Argument In {Quiz, Data}
            Dim Running As Process = Start("""" & Argument & """")
            Try
                ' The titles are patterns: "^command - " does not match "commanddata - ", because
                ' after "command" that title continues with "data".
                Assert.NotNull(WindowOf(If(Argument Is Quiz, "^command - ", "^commanddata - ")))
            Finally
                Running.Kill()
            End Try
        Next
    End Sub

    <Fact>
    Public Sub EscapeOnTheSplashQuits()
        Dim Running As Process = Start("")
        ' ralvovex is the splash window's title, matched whole; Escape there must end the process
        ' within 5 s.
        Press("^ralvovex$", "Escape")
        Assert.True(Running.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub ExitKeepsTheWindowSizeAndPlaceForTheNextStart()
        Dim Quiz As String = QuizFile("exit", "", Question)
        Dim Running As Process = Start("""" & Quiz & """")
        Dim Main As String = WindowOf("^exit - ")
        ' The window is moved and resized by xdotool, then File > Exit is chosen with alt+f and x.
        ' The next start must come up at the same place and size.
        XDo("windowmove " & Main & " 50 60")
        XDo("windowsize " & Main & " 950 720")
        Threading.Thread.Sleep(500)
        Press("^exit - ", "alt+f", "x")
        Assert.True(Running.WaitForExit(5000))

        Running = Start("""" & Quiz & """")
        Try
            Dim Geometry As String = XDo("getwindowgeometry " & WindowOf("^exit - "))
            Assert.Contains("Position: 50,60", Geometry)
            Assert.Contains("Geometry: 950x720", Geometry)
        Finally
            Running.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub HelpHandsTheHelpFileBesideTheProgramToTheViewer()
        Dim Seen As String = Path.Combine(Folder, "help.txt")
        ' The viewer script writes the path it is given to help.txt, so the test can read which
        ' file F1 handed over.
        Dim Viewer As String = HelpViewer(Seen)
        Dim Running As Process = Start("""" & QuizFile("helpstart", "", Question) & """", Viewer)
        Try
            Press("^helpstart - ", "F1")
            ' Polls up to 50 times at 100 ms, about 5 s, for the script to write its file.
            For Wait As Integer = 1 To 50
                If File.Exists(Seen) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Dim HelpFile As String = File.ReadAllText(Seen).Trim()
            ' The help file must be NordeMexHelp.chm in the program's own directory, and it must
            ' exist.
            Assert.Equal(Path.Combine(Path.GetDirectoryName(Program), "NordeMexHelp.chm"), HelpFile)
            Assert.True(File.Exists(HelpFile))
        Finally
            Running.Kill()
        End Try
    End Sub

End Class
