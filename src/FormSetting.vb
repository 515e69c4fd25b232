' Lets the user edit shared settings (sound, question and sentence fonts, answer-mark series,
' time-out) and saves them under the current user's registry. Load copies the shared values into
' the controls and the private Mark buffer. The font buttons and the combo box change only the
' form's private copies. OK pushes those copies to the shared variables and writes them to the
' registry, while Cancel closes and drops them. QFont and SFont are taken from the live values
' each time the form is constructed.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Class FormSetting
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Working copy of the question font, taken from the main window's text box; it reaches that
    ''' box only on OK.
    ''' </summary>
    Private QFont As System.Drawing.Font = FMain.RichTextBox1.Font
    ''' <summary>
    ''' Working copy of LongSentenceFont, written back only on OK.
    ''' </summary>
    Private SFont As System.Drawing.Font = LongSentenceFont
    ''' <summary>
    ''' Eight marks (indices 0 to 7) for the selected series, filled by Load and by the combo box
    ''' handler and copied into AnswerMark on OK.
    ''' </summary>
    Private Mark(7) As String

    Private Sub BtnQSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQSet.Click
        FontDialog1.ShowColor = False
        FontDialog1.Font = QFont
        Dim result As DialogResult = FontDialog1.ShowDialog()
        ' Any result other than Cancel keeps the dialog's font.
        If result <> DialogResult.Cancel Then
            QFont = FontDialog1.Font
        End If
    End Sub

    Private Sub BtnTSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTSet.Click
        FontDialog1.ShowColor = True
        FontDialog1.Font = SFont
        Dim result As DialogResult = FontDialog1.ShowDialog()
        ' The dialog offers a colour here, but only its Font is kept.
        If result <> DialogResult.Cancel Then
            SFont = FontDialog1.Font
        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' CreateSubKey opens the key under the current user, creating it if absent. Sound and the
        ' font flags are stored as the strings TRUE or FALSE, while TimeOut below goes through
        ' CStr, which gives True or False.
        Dim regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System")
        SoundMode = CheckBoxSound.Checked
        If CheckBoxSound.Checked Then
            regKey.SetValue("Sound", "TRUE")
        Else
            regKey.SetValue("Sound", "FALSE")
        End If
        FMain.RichTextBox1.Font = QFont
        LongSentenceFont = SFont
        regKey.SetValue("AnswerMark", ComboBox1.Text)
        Dim i As Byte
        For i = 0 To 7
            AnswerMark(i) = Mark(i)
        Next
        regKey.Close()
        ' Each font gets its own subkey holding only its bold and italic flags, face name and
        ' point size.
        regKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\QFont")
        If QFont.Bold Then
            regKey.SetValue("Bold", "TRUE")
        Else
            regKey.SetValue("Bold", "FALSE")
        End If
        If QFont.Italic Then
            regKey.SetValue("Italic", "TRUE")
        Else
            regKey.SetValue("Italic", "FALSE")
        End If
        regKey.SetValue("Name", QFont.Name)
        regKey.SetValue("Size", CStr(QFont.SizeInPoints))
        regKey.Close()
        regKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System\SFont")
        If SFont.Bold Then
            regKey.SetValue("Bold", "TRUE")
        Else
            regKey.SetValue("Bold", "FALSE")
        End If
        If SFont.Italic Then
            regKey.SetValue("Italic", "TRUE")
        Else
            regKey.SetValue("Italic", "FALSE")
        End If
        regKey.SetValue("Name", SFont.Name)
        regKey.SetValue("Size", CStr(SFont.SizeInPoints))
        TimeOut = TimeOutCheck.Checked
        ' The spinner holds seconds and Time10 keeps tenths as an integer, so 2.5 becomes 25.
        Time10 = CInt(10 * TimeOutNum.Value)
        regKey.Close()
        regKey = Registry.CurrentUser.CreateSubKey("Software\Galvalio Software\Nordemex\System")
        regKey.SetValue("TimeOut", CStr(TimeOut))
        regKey.SetValue("Time10", CStr(Time10))
        regKey.Close()
        Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closing without OK leaves every shared setting and registry value untouched.
        Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim i As Byte
        Dim s As String
        ' Text is read late-bound from the sender. A text matching no case leaves Mark as it was;
        ' otherwise the first mark picks the series, e.g. A fills A to H and the label shows
        ' ABCDEFGH.
        Select Case sender.Text
            Case "ア"
                Mark(0) = "ア"
                Mark(1) = "イ"
                Mark(2) = "ウ"
                Mark(3) = "エ"
                Mark(4) = "オ"
                Mark(5) = "カ"
                Mark(6) = "キ"
                Mark(7) = "ク"
            Case "あ"
                Mark(0) = "あ"
                Mark(1) = "い"
                Mark(2) = "う"
                Mark(3) = "え"
                Mark(4) = "お"
                Mark(5) = "か"
                Mark(6) = "き"
                Mark(7) = "く"
            Case "A"
                Mark(0) = "A"
                Mark(1) = "B"
                Mark(2) = "C"
                Mark(3) = "D"
                Mark(4) = "E"
                Mark(5) = "F"
                Mark(6) = "G"
                Mark(7) = "H"
            Case "a"
                Mark(0) = "a"
                Mark(1) = "b"
                Mark(2) = "c"
                Mark(3) = "d"
                Mark(4) = "e"
                Mark(5) = "f"
                Mark(6) = "g"
                Mark(7) = "h"
            Case "1"
                Mark(0) = "1"
                Mark(1) = "2"
                Mark(2) = "3"
                Mark(3) = "4"
                Mark(4) = "5"
                Mark(5) = "6"
                Mark(6) = "7"
                Mark(7) = "8"
            Case "①"
                Mark(0) = "①"
                Mark(1) = "②"
                Mark(2) = "③"
                Mark(3) = "④"
                Mark(4) = "⑤"
                Mark(5) = "⑥"
                Mark(6) = "⑦"
                Mark(7) = "⑧"
            Case "一"
                Mark(0) = "一"
                Mark(1) = "二"
                Mark(2) = "三"
                Mark(3) = "四"
                Mark(4) = "五"
                Mark(5) = "六"
                Mark(6) = "七"
                Mark(7) = "八"
            Case "Ⅰ"
                Mark(0) = "Ⅰ"
                Mark(1) = "Ⅱ"
                Mark(2) = "Ⅲ"
                Mark(3) = "Ⅳ"
                Mark(4) = "Ⅴ"
                Mark(5) = "Ⅵ"
                Mark(6) = "Ⅶ"
                Mark(7) = "Ⅷ"
        End Select
        For i = 0 To 7
            s &= Mark(i)
        Next
        Label3.Text = s
    End Sub

    Private Sub FormSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBoxSound.Checked = SoundMode
        Dim i As Byte
        For i = 0 To 7
            Mark(i) = AnswerMark(i)
        Next
        ComboBox1.Text = AnswerMark(0)
        ' Setting SelectedIndex raises SelectedIndexChanged when the index changes, which
        ' overwrites Mark from that item's text. The Select below then moves to the index of the
        ' series whose first mark is AnswerMark(0), e.g. 1 selects index 4.
        ComboBox1.SelectedIndex = 0
        Dim s As String
        Select Case AnswerMark(0)
            Case "ア"
                ComboBox1.SelectedIndex = 0
            Case "あ"
                ComboBox1.SelectedIndex = 1
            Case "A"
                ComboBox1.SelectedIndex = 2
            Case "a"
                ComboBox1.SelectedIndex = 3
            Case "1"
                ComboBox1.SelectedIndex = 4
            Case "①"
                ComboBox1.SelectedIndex = 5
            Case "一"
                ComboBox1.SelectedIndex = 6
            Case "Ⅰ"
                ComboBox1.SelectedIndex = 7
        End Select
        For i = 0 To 7
            s &= Mark(i)
        Next
        Label3.Text = s
        TimeOutCheck.Checked = TimeOut
        ' Converts tenths back to seconds, e.g. 25 gives 2.5; the result must lie within the
        ' spinner's Minimum and Maximum or the assignment throws.
        TimeOutNum.Value = Time10 / 10
    End Sub
End Class
