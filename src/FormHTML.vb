' Builds an HTML report of a finished quiz session and saves it to a file the user picks.
' BtnStart_Click assembles the whole page in HTMLText and writes it with one StreamWriter. The
' three check boxes decide which sections appear: question texts, a score table and quiz file
' details. The report reads UserAnswer, Order, AnswerMark, AMFile, QuizAmount and the Info_
' values, none of which are declared in this class. Text from these values goes through EncodeHtml
' before it is put into the markup.
Option Strict On

Public Class FormHTML

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後に追加します。

    End Sub

    ''' <summary>
    ''' The report that each click builds anew, whatever the click before it did.
    ''' </summary>
    Public HTMLText As String = ""

    Private Sub FormHTML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click

        ' These are Integer locals, so they start at zero. They sum only the rows counted as
        ' answered in the Check2 section.
        Dim TotalSeikai As Integer
        Dim TotalMondaisu As Integer
        Dim TotalSeikairitu As Integer

        'ダイアログボックスの表示
        'Cancelの場合はここで終了
        If SaveFileDialog1.ShowDialog() = DialogResult.Cancel Then
            ' Cancelling the dialog leaves HTMLText as it was and writes no file.
            Exit Sub
        End If

        'HTML生成
        '----- html/head
        HTMLText = "<!DOCTYPE HTML PUBLIC '-//W3C//DTD HTML 4.01//EN' 'http://www.w3.org/TR/html4/strict.dtd'>" + vbCrLf
        HTMLText = HTMLText & "<html>" + vbCrLf
        HTMLText = HTMLText & "<head>" + vbCrLf
        'タイトル
        If Info_Title <> "" Then
            HTMLText = HTMLText & "<title>" + EncodeHtml(Info_Title) + " - あさもぎクイズファイル解答結果</title>" + vbCrLf
        Else
            HTMLText = HTMLText & "<title>あさもぎクイズファイル解答結果</title>" + vbCrLf
        End If
        HTMLText = HTMLText & "<meta http-equiv='Content-Type' content='text/html; charset=Unicode'>" + vbCrLf
        HTMLText = HTMLText & "<meta http-equiv='Content-Style-Type' content='text/css'>" + vbCrLf
        HTMLText = HTMLText & "<style type='text/css'>" + vbCrLf
        HTMLText = HTMLText & "h1  { text-align:center}" + vbCrLf
        HTMLText = HTMLText & "</style>" + vbCrLf
        HTMLText = HTMLText & "</head>" + vbCrLf
        '---- html/body
        HTMLText = HTMLText & "<body>" + vbCrLf
        '-- 見出し
        HTMLText = HTMLText & "<h1>あさもぎクイズファイル解答結果</h1>" + vbCrLf

        ' Each section is optional, so the page can have only the heading and footer if no box is
        ' ticked.
        If Check1.Checked = True Then

            '解答した問題の問題文
            HTMLText = HTMLText & "<h2>解答した問題の問題文</h2>" + vbCrLf

            Dim Cxml As New ClassXML
            Dim i As Integer, Sentence As String
            Dim j As Byte, Posi As Integer

            ' A row counts as answered when column 1, the question count, is non-zero. i is the
            ' position shown to the user, while Order(i) is the question's reference number in the
            ' quiz file.
            For i = 0 To UBound(UserAnswer)
                If UserAnswer(i, 1) <> 0 Then

                    'マーク記号へ変換
                    Sentence = Cxml.Quiz("ques" & CStr(Order(i)) + "/q")
                    j = 0
                    ' Replaces the placeholders "@%1;" through "@%8;" with AnswerMark(0) through
                    ' AnswerMark(7). j only advances once no copy of the current placeholder is
                    ' left, so repeated copies are all replaced. The loop stops after j passes 7.
                    Do
                        Posi = InStr(Sentence, "@%" & CStr(j + 1) + ";")
                        If Posi <> 0 Then
                            ' A placeholder is four characters long. For "A@%1;B", Posi is 2 and 5
                            ' < 6, so the result is "A [mark] B". When the placeholder ends the
                            ' string, Posi + 3 equals Len and nothing follows it.
                            If (Posi + 3) < Len(Sentence) Then
                                Sentence = Strings.Left(Sentence, (Posi - 1)) & " [" & AnswerMark(j) & "] " & Mid(Sentence, (Posi + 4))
                            Else
                                Sentence = Strings.Left(Sentence, (Posi - 1)) & " [" & AnswerMark(j) & "]"
                            End If
                        Else
                            j = CByte(j + 1)
                            If j > 7 Then
                                Exit Do
                            End If
                        End If
                    Loop

                    ' Escaping comes after the marks are inserted, so they are escaped too. It
                    ' also comes before the <br> tags are added, so those tags stay as markup.
                    Sentence = EncodeHtml(Sentence)

                    '改行記号の処理
                    Do
                        Posi = InStr(Sentence, vbCrLf)
                        If Posi = 0 Then
                            Exit Do
                        End If
                        ' Each pass turns one CRLF into <br>. For "ab" CRLF "cd", Posi is 3 and
                        ' Right takes 6 - (2 + 2) = 2 characters, giving "cd". A lone CR or LF is
                        ' left unchanged.
                        Sentence = Strings.Left(Sentence, (Posi - 1)) & "<br>" & Strings.Right(Sentence, Len(Sentence) - ((Posi - 1) + Len(vbCrLf)))
                    Loop

                    HTMLText = HTMLText & "<p>[第" & CStr(i + 1) & "問]&nbsp;" & Sentence & "&nbsp;((" & CStr(Order(i)) & "))</p>" + vbCrLf

                End If
            Next

            HTMLText = HTMLText & "<p></p>" + vbCrLf

        End If

        '解答の結果
        If Check2.Checked = True Then

            HTMLText = HTMLText & "<h2>解答の結果</h2>" + vbCrLf

            '--個々の問題の結果
            HTMLText = HTMLText & "<table border='1'>" + vbCrLf
            HTMLText = HTMLText & "<tr><th>問題番号</th><th>参照番号</th><th>正答数</th><th>問題数</th><th>正答率</th></tr>" + vbCrLf

            Dim i As Integer, Cnt As Integer

            For i = 0 To UBound(UserAnswer)
                If UserAnswer(i, 1) <> 0 Then
                    ' The row percentage is rounded half up: 2 of 3 gives 66.67 + 0.5, which Int
                    ' turns into 67.
                    HTMLText = HTMLText & "<tr><td>第" & CStr(i + 1) & "問</td><td>" & CStr(Order(i)) & "</td><td>" & _
                        CStr(UserAnswer(i, 0)) & "</td><td>" & CStr(UserAnswer(i, 1)) & "</td><td>" & CStr(Int((CDbl(UserAnswer(i, 0)) / UserAnswer(i, 1)) * 100 + 0.5)) & "%</td></tr>" + vbCrLf

                    TotalSeikai = TotalSeikai + UserAnswer(i, 0)
                    TotalMondaisu = TotalMondaisu + UserAnswer(i, 1)
                    ' This adds up the already rounded row percentages, which the mean on the
                    ' later line uses.
                    TotalSeikairitu = CInt(TotalSeikairitu + Int((CDbl(UserAnswer(i, 0)) / UserAnswer(i, 1)) * 100 + 0.5))

                    Cnt = Cnt + 1
                End If
            Next

            Dim SeikairituStr As String, SeikairituStr2 As String
            ' With no answered rows, both totals would divide by zero. Dashes and a blank row are
            ' shown instead.
            If Cnt = 0 Then
                SeikairituStr = "&nbsp;--&nbsp;"
                SeikairituStr2 = "&nbsp;--&nbsp;"
                HTMLText = HTMLText & "<tr><td colspan='5'>&nbsp;</td></tr>" + vbCrLf
            Else
                ' This is the mean of the row percentages, truncated rather than rounded. Rows of
                ' 67 and 50 give 58.5, shown as 58.
                SeikairituStr = CStr(Int(CDbl(TotalSeikairitu) / CDbl(Cnt)))
                ' This is the pooled rate, which is rounded. Results of 2/3 and 1/2 give 3/5 = 60,
                ' which can differ from the mean on the line above.
                SeikairituStr2 = CStr(Int((CDbl(TotalSeikai) / CDbl(TotalMondaisu)) * 100 + 0.5))
            End If
            HTMLText = HTMLText & "<tr><th colspan='4'>解答した問題の正答率</th><th>" & SeikairituStr2 & "%</th></tr>" + vbCrLf
            HTMLText = HTMLText & "<tr><th colspan='4'>各問の正答率の平均</th><th>" & SeikairituStr & "%</th></tr>" + vbCrLf

            HTMLText = HTMLText & "</table>" + vbCrLf
            HTMLText = HTMLText & "<p></p>" + vbCrLf

        End If

        'クイズファイルの情報
        If Check3.Checked = True Then

            HTMLText = HTMLText & "<h2>あさもぎクイズファイルの情報</h2>" + vbCrLf
            HTMLText = HTMLText & "<p>クイズファイルの場所 ; " + EncodeHtml(AMFile) + "</p>" + vbCrLf

            HTMLText = HTMLText & "<table border='1'>" + vbCrLf
            HTMLText = HTMLText & "<tr><td>タイトル</td><td>" + EncodeHtml(Info_Title) + "</td></tr>" + vbCrLf
            HTMLText = HTMLText & "<tr><td>ジャンル</td><td>" + EncodeHtml(Info_Genre) + "</td></tr>" + vbCrLf
            HTMLText = HTMLText & "<tr><td>分類番号</td><td>" + EncodeHtml(Info_Number) + "</td></tr>" + vbCrLf
            HTMLText = HTMLText & "<tr><td>著作権</td><td>" + EncodeHtml(Info_Copyright) + "</td></tr>" + vbCrLf
            HTMLText = HTMLText & "<tr><td>著作者</td><td>" + EncodeHtml(Info_Author) + "</td></tr>" + vbCrLf
            HTMLText = HTMLText & "<tr><td>商標</td><td>" + EncodeHtml(Info_Trademark) + "</td></tr>" + vbCrLf
            ' QuizAmount is a number turned into text by CStr, so it is not escaped.
            HTMLText = HTMLText & "<tr><td>問題数</td><td>" + CStr(QuizAmount) + " 問</td></tr>" + vbCrLf
            HTMLText = HTMLText & "</table>" + vbCrLf
            HTMLText = HTMLText & "<p></p>" + vbCrLf

        End If

        '---- html/body
        HTMLText = HTMLText & "<hr></hr>" + vbCrLf
        HTMLText = HTMLText & "このファイルは、あさもぎ(あさとみ模擬試験ソフトウェア)によって作成されました。" + vbCrLf
        HTMLText = HTMLText & "</body>" + vbCrLf
        '----- /html
        HTMLText = HTMLText & "</html>" + vbCrLf

        'HTMLファイル書き込み
        Try
            'ファイル書き込み
            Using writer As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                ' The single-path StreamWriter constructor replaces any file already at that path.
                writer.Write(HTMLText)
                writer.Close()
            End Using
            ' The text is cleared only after a successful write. Any exception skips this line and
            ' leaves the report in HTMLText.
            HTMLText = Nothing
            MsgBox("HTMLファイルの作成に成功しました。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information)
        Catch
            MsgBox("HTMLファイルの作成に失敗しました。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A null input gives an empty string. &amp; must be replaced first, or the &amp; inside
    ''' &amp;lt; and the other entities would be escaped again.
    ''' </summary>
    Private Shared Function EncodeHtml(ByVal s As String) As String
        If s Is Nothing Then
            Return ""
        End If
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;")
    End Function
End Class
