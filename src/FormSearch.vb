' Builds a per-quiz include/exclude filter from the search form's controls, then opens the result
' list. The search click resets SearchNum to one flag per quiz, all set to 1 (kept). Each active
' condition can only clear a flag to 0, so the conditions combine as AND. The click first applies
' the answer-history checks from UserAnswer, then optionally the question-type check from
' ClassXML. It then hides this form and shows FormSearchList. The paired ValueChanged handlers
' keep every lower bound at or below its upper bound, and the rate checkbox restricts which
' display option can be chosen.
Option Explicit On

Public Class FormSearch

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。

    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        Dim loop1 As Int16
        Dim QuizTypeTemp As String
        Dim CorrectCount, AskedCount, Rate As Int16
        '
        ReDim SearchNum(0 To QuizAmount - 1)
        For loop1 = 0 To UBound(SearchNum)
            SearchNum(loop1) = 1
            '
            CorrectCount = UserAnswer(loop1, 0)
            AskedCount = UserAnswer(loop1, 1)
            If CheckBox1.Checked = True Then
                '正答率条件の指定がある場合、条件から外れているものを抜く
                If UserAnswer(loop1, 1) <> 0 Then
                    ' The rate is a rounded percentage: for 2 correct of 3 asked, 66.67 + 0.5
                    ' truncates to 67. When nothing was asked, the rate is not recomputed, and
                    ' Rate keeps its earlier value. Such entries are still dropped by the
                    ' RadioButton2 rule, which CheckBox1 forces on.
                    Rate = Int(CorrectCount / AskedCount * 100 + 0.5)
                End If
                If (Rate < RateMore.Value) Or (Rate > RateLess.Value) Then
                    SearchNum(loop1) = 0
                End If
            End If
            If CheckBox3.Checked = True Then
                '小問数条件の指定がある場合、条件から外れているものを抜く
                If (AskedCount < QuesMore.Value) Or (AskedCount > QuesLess.Value) Then
                    SearchNum(loop1) = 0
                End If
            End If
            If CheckBox4.Checked = True Then
                '正解数条件の指定がある場合、条件から外れているものを抜く
                If (CorrectCount < AnsMore.Value) Or (CorrectCount > AnsLess.Value) Then
                    SearchNum(loop1) = 0
                End If
            End If
            '
            '表示条件グループボックス
            If RadioButton1.Checked = True Then
                If AskedCount <> 0 Then
                    SearchNum(loop1) = 0
                End If
            ElseIf RadioButton2.Checked = True Then
                If AskedCount = 0 Then
                    SearchNum(loop1) = 0
                End If
            End If
        Next
        Dim Xml1 As New ClassXML()
        If CheckBox2.Checked = True Then
            For loop1 = 0 To UBound(SearchNum)
                '問題形式の指定がある場合、条件から外れているものを抜く
                QuizTypeTemp = Xml1.Quiz("ques" & CStr(Order(loop1)) & "/t")
                If QuizTypeTemp = "T" Or QuizTypeTemp = "t" Then
                    QuizTypeTemp = "0"
                End If
                If QuizTypeTemp = "C" Or QuizTypeTemp = "c" Then
                    QuizTypeTemp = "1"
                End If
                If QuizTypeTemp = "B" Or QuizTypeTemp = "b" Then
                    QuizTypeTemp = "2"
                End If
                ' The combo text names the allowed types: 0 written, 1 list choice, 2 button
                ' choice, or a pair of them. Text matching no case excludes nothing.
                Select Case ComboBox1.Text
                    Case "記述問題"
                        If CDbl(QuizTypeTemp) = 1 Or CDbl(QuizTypeTemp) = 2 Then
                            SearchNum(loop1) = 0
                        End If
                    Case "リスト選択問題"
                        If CDbl(QuizTypeTemp) = 0 Or CDbl(QuizTypeTemp) = 2 Then
                            SearchNum(loop1) = 0
                        End If
                    Case "ボタン選択問題"
                        If CDbl(QuizTypeTemp) = 0 Or CDbl(QuizTypeTemp) = 1 Then
                            SearchNum(loop1) = 0
                        End If
                    Case "記述・リスト選択"
                        If CDbl(QuizTypeTemp) = 2 Then
                            SearchNum(loop1) = 0
                        End If
                    Case "記述・ボタン選択"
                        If CDbl(QuizTypeTemp) = 1 Then
                            SearchNum(loop1) = 0
                        End If
                    Case "リスト選択・ボタン選択"
                        If CDbl(QuizTypeTemp) = 0 Then
                            SearchNum(loop1) = 0
                        End If
                End Select
            Next
        End If
        Dim FormSearchListInstance As FormSearchList
        ' FSearch is set before the list form is constructed, so it already refers to this
        ' instance then. Hiding instead of closing keeps the form and its control values alive.
        FSearch = Me
        FormSearchListInstance = New FormSearchList
        FormSearchListInstance.Show()
        FSearch.Hide()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' A rate needs at least one asked question, so enabling the rate filter locks the display
        ' choice to asked-only. Unchecking re-enables the other options but leaves RadioButton2
        ' selected.
        If CheckBox1.Checked Then
            RadioButton2.Checked = True
            RadioButton1.Enabled = False
            RadioButton3.Enabled = False
        Else
            RadioButton1.Enabled = True
            RadioButton3.Enabled = True
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub RateMore_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateMore.ValueChanged
        ' Pulls the lower bound back down to the upper one. For example, with RateLess at 50,
        ' setting RateMore to 70 snaps it to 50. The reassignment raises ValueChanged again, but
        ' the condition is then false, so it stops.
        If RateMore.Value > RateLess.Value Then
            RateMore.Value = RateLess.Value
        End If
    End Sub

    Private Sub RateLess_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateLess.ValueChanged
        ' Raising the lower bound instead would undo the user's edit of RateLess, so the upper
        ' bound is pushed back up to RateMore.
        If RateMore.Value > RateLess.Value Then
            RateLess.Value = RateMore.Value
        End If
    End Sub

    Private Sub AnsMore_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnsMore.ValueChanged
        ' Keeps the correct-count range non-empty, in the same way as the rate bounds.
        If AnsMore.Value > AnsLess.Value Then
            AnsMore.Value = AnsLess.Value
        End If
    End Sub

    Private Sub AnsLess_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnsLess.ValueChanged
        If AnsMore.Value > AnsLess.Value Then
            AnsLess.Value = AnsMore.Value
        End If
    End Sub

    Private Sub QuesMore_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuesMore.ValueChanged
        ' Keeps the asked-count range non-empty, in the same way as the rate bounds.
        If QuesMore.Value > QuesLess.Value Then
            QuesMore.Value = QuesLess.Value
        End If
    End Sub

    Private Sub QuesLess_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuesLess.ValueChanged
        If QuesMore.Value > QuesLess.Value Then
            QuesLess.Value = QuesMore.Value
        End If
    End Sub

End Class
