''' <summary>
''' Lists the questions whose SearchNum flag is 1, each labelled with its one-based number and its
''' Order value, and opens the chosen one. Positions maps list rows to zero-based question indexes,
''' so it is filled in step with ListBox1 and stays in the same order.
''' </summary>
Public Class FormSearchList

    '一覧の行ごとの出題位置 (0から)
    Dim Positions As New ArrayList

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub FormSearchList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        For I = 0 To UBound(SearchNum)
            If SearchNum(I) = 1 Then
                ' For example, index 4 with Order(4) = 9 is listed as question 5 with reference
                ' number 9.
                ListBox1.Items.Add("第" + CStr(I + 1) + "問    (参照番号:" & CStr(Order(I)) & ")")
                Positions.Add(I)
            End If
        Next
        If Positions.Count = 0 Then LblResult.Text = "条件に合う問題はありません。"
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click, ListBox1.DoubleClick
        ' Show with nothing selected, or a double-click that leaves nothing selected, does
        ' nothing.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' PlayNumber is one-based while QuizSetting takes the zero-based index: a row mapped to
        ' index 4 sets PlayNumber to 5 and calls QuizSetting(4).
        PlayNumber = Positions(ListBox1.SelectedIndex) + 1
        Dim iSys As New ClassSystem
        iSys.QuizSetting(PlayNumber - 1)
    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        FSearch.Show()
        Me.Close()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        FSearch.Close()
        Me.Close()
    End Sub

End Class
