' Shows a start screen that loads user settings from the current user's registry into shared
' state, then hands off to the main form. On load it warns about small screens, calls StartSetting
' for sound, answer-label and timing options, and builds the question and long-sentence fonts.
' Only after that does it enable Timer1. Timer1's first tick hides this form and opens FormMain,
' which can then read the shared settings. Pressing Escape here ends the application.
Imports Microsoft.DirectX.AudioVideoPlayback

Imports System.Media
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.Permissions

Partial Public Class FormStart

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化後に、InitializeComponent() 呼び出しを追加してください。

    End Sub

    ''' <summary>
    ''' CreateSubKey opens the key, or creates it if absent, so the reads below work on a first run.
    ''' Any missing value falls back to its default. The function returns no value.
    ''' </summary>
    Private Function StartSetting()
        Dim regkey As RegistryKey

        regkey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System")
        ' Only the exact string "FALSE" turns sound off. A missing value (default "") or any other
        ' text leaves SoundMode True.
        Select Case regkey.GetValue("Sound", "")
            Case "FALSE"
                SoundMode = False
            Case Else
                SoundMode = True
        End Select

        ' The stored value is the first label of a series, and the matching case fills
        ' AnswerMark(0) to (7). For example, "A" gives A through H. A value that matches no case
        ' leaves AnswerMark as it was.
        Select Case regkey.GetValue("AnswerMark", "ア")
            Case "ア"
                AnswerMark(0) = "ア"
                AnswerMark(1) = "イ"
                AnswerMark(2) = "ウ"
                AnswerMark(3) = "エ"
                AnswerMark(4) = "オ"
                AnswerMark(5) = "カ"
                AnswerMark(6) = "キ"
                AnswerMark(7) = "ク"
            Case "あ"
                AnswerMark(0) = "あ"
                AnswerMark(1) = "い"
                AnswerMark(2) = "う"
                AnswerMark(3) = "え"
                AnswerMark(4) = "お"
                AnswerMark(5) = "か"
                AnswerMark(6) = "き"
                AnswerMark(7) = "く"
            Case "A"
                AnswerMark(0) = "A"
                AnswerMark(1) = "B"
                AnswerMark(2) = "C"
                AnswerMark(3) = "D"
                AnswerMark(4) = "E"
                AnswerMark(5) = "F"
                AnswerMark(6) = "G"
                AnswerMark(7) = "H"
            Case "a"
                AnswerMark(0) = "a"
                AnswerMark(1) = "b"
                AnswerMark(2) = "c"
                AnswerMark(3) = "d"
                AnswerMark(4) = "e"
                AnswerMark(5) = "f"
                AnswerMark(6) = "g"
                AnswerMark(7) = "h"
            Case "1"
                AnswerMark(0) = "1"
                AnswerMark(1) = "2"
                AnswerMark(2) = "3"
                AnswerMark(3) = "4"
                AnswerMark(4) = "5"
                AnswerMark(5) = "6"
                AnswerMark(6) = "7"
                AnswerMark(7) = "8"
            Case "①"
                AnswerMark(0) = "①"
                AnswerMark(1) = "②"
                AnswerMark(2) = "③"
                AnswerMark(3) = "④"
                AnswerMark(4) = "⑤"
                AnswerMark(5) = "⑥"
                AnswerMark(6) = "⑦"
                AnswerMark(7) = "⑧"
            Case "一"
                AnswerMark(0) = "一"
                AnswerMark(1) = "二"
                AnswerMark(2) = "三"
                AnswerMark(3) = "四"
                AnswerMark(4) = "五"
                AnswerMark(5) = "六"
                AnswerMark(6) = "七"
                AnswerMark(7) = "八"
            Case "Ⅰ"
                AnswerMark(0) = "Ⅰ"
                AnswerMark(1) = "Ⅱ"
                AnswerMark(2) = "Ⅲ"
                AnswerMark(3) = "Ⅳ"
                AnswerMark(4) = "Ⅴ"
                AnswerMark(5) = "Ⅵ"
                AnswerMark(6) = "Ⅶ"
                AnswerMark(7) = "Ⅷ"
        End Select


        ' The stored strings are assigned directly, so they are implicitly converted to the types
        ' of TimeOut and Time10.
        TimeOut = regkey.GetValue("TimeOut", "False")
        Time10 = regkey.GetValue("Time10", "10")
        regkey.Close()

    End Function 'レジストリからの環境設定ロード

    Private Sub FormStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RegKey As RegistryKey

    Dim bBold, bItalic As Boolean
    Dim szSetName As String
    Dim fSetSize As Single


        AppFile = CurDir()
        ' FStart is set only if it is still Nothing, so an existing reference is kept.
        If FStart Is Nothing Then FStart = Me


        ' If either dimension is below 1024×768 the user is asked, and answering No ends the
        ' process at once through End.
        If Screen.PrimaryScreen.Bounds.Width < 1024 Or Screen.PrimaryScreen.Bounds.Height < 768 Then
            If MsgBox("現在のディスプレイ解像度では、このアプリケーションを正しく表示することができません。このアプリケーションは、1024×768以上の解像度で実行する必要があります。このアプリケーションを起動しますか。", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.No Then
                End
            End If
        End If

        Call StartSetting()


        RegKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\QFont")
        ' The registry strings are implicitly converted: "TRUE"/"FALSE" to Boolean and "15.75" to
        ' Single. The question font defaults to bold.
        bBold = RegKey.GetValue("Bold", "TRUE")
        bItalic = RegKey.GetValue("Italic", "FALSE")
        szSetName = RegKey.GetValue("Name", "MS UI Gothic")
        fSetSize = RegKey.GetValue("Size", "15.75")
        ' Each style is added by building a new Font from the previous one with that flag OR'd in.
        ' If both flags are set the result is Bold Or Italic.
        QuestionFont = New Font(szSetName, fSetSize)
        If bBold Then
            QuestionFont = New Font(QuestionFont, QuestionFont.Style Or FontStyle.Bold)
        End If
        If bItalic Then
            QuestionFont = New Font(QuestionFont, QuestionFont.Style Or FontStyle.Italic)
        End If

        RegKey.Close()
        ' The same steps build the long-sentence font from the SFont subkey, which defaults to not
        ' bold.
        RegKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\SFont")
        bBold = RegKey.GetValue("Bold", "FALSE")
        bItalic = RegKey.GetValue("Italic", "FALSE")
        szSetName = RegKey.GetValue("Name", "MS UI Gothic")
        fSetSize = RegKey.GetValue("Size", "15.75")
        LongSentenceFont = New Font(szSetName, fSetSize)
        If bBold Then
            LongSentenceFont = New Font(LongSentenceFont, LongSentenceFont.Style Or FontStyle.Bold)
        End If
        If bItalic Then
            LongSentenceFont = New Font(LongSentenceFont, LongSentenceFont.Style Or FontStyle.Italic)
        End If
        RegKey.Close()

            ' The timer starts only after all settings and fonts are in place, so FormMain never
            ' starts without them.
            Timer1.Enabled = True

    End Sub


    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim fm As FormMain
        ' The timer is disabled first so the handoff runs only once. This form is hidden, not
        ' closed.
        Timer1.Enabled = False

        Me.Hide()

        fm = New FormMain
        fm.Show()
    End Sub

    Private Sub FormStart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape ends the whole application, not just this form.
        If e.KeyData = Keys.Escape Then End
    End Sub
End Class
