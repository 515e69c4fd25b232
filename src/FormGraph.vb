' Shows each question's correct-answer rate as a bar and the combined rate as a gradient gauge.
' Load builds up to ten columns of label, picture box and button, and computes the gauge level
' from UserAnswer. Graphic draws every bar and the gauge, and is called on Paint, on each timer
' tick and on scrolling. The scrollbar shifts which question numbers the ten columns show. A
' column's button reads that column's number, sets PlayNumber, calls QuizSetting and closes the
' form.
Imports System.Drawing.Drawing2D
''' <summary>
''' 正解率をグラフで表示するためのクラス
''' </summary>
Public Class FormGraph
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Column controls indexed 0 to 9, filled by GLbl and GPic; with fewer than ten questions, the
    ''' slots past QuizAmount stay empty.
    ''' </summary>
    Dim Labels(9) As Windows.Forms.Label
    Dim Pictures(9) As Windows.Forms.PictureBox
    ''' <summary>
    ''' Average of the rounded per-question percentages over answered questions.
    ''' </summary>
    Dim AllRate1 As Integer
    ''' <summary>
    ''' Overall percentage of all answers.
    ''' </summary>
    Dim AllRate2 As Integer
    ''' <summary>
    ''' Height in pixels of the white cover drawn over the top of the 250-pixel gauge.
    ''' </summary>
    Dim AllRate As Integer
    ''' <summary>
    ''' Set when no question has a nonzero count; it stops the gauge from being drawn.
    ''' </summary>
    Dim NoQuiz As Boolean
#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

    ''' <summary>
    ''' Columns are 40 pixels wide and 48 apart, so column 9 starts at x = 440. The label is kept in
    ''' Labels(i) so that Graphic and Buttons_Click can reach it.
    ''' </summary>
    Public Function GLbl(ByVal i As Byte) As Object
        Dim Lbl As New Label
        With Lbl
            .Width = 40
            .Height = 16
            .Top = 32
            .Left = 8 + 48 * i
            .BackColor = Color.White
            .TextAlign = ContentAlignment.MiddleCenter
        End With
        Labels(i) = Lbl
        Me.Controls.Add(Lbl)
    End Function

    Public Function GPic(ByVal i As Byte) As Object
        Dim Pic As New PictureBox
        With Pic
            .Width = 40
            .Height = 200
            .Top = 48
            .Left = 8 + 48 * i
            .BorderStyle = BorderStyle.Fixed3D
        End With
        Pictures(i) = Pic
        Me.Controls.Add(Pic)
    End Function

    Public Function GBtn(ByVal i As Byte) As Object
        Dim Btn As New Button
        With Btn
            .Width = 40
            .Height = 24
            .Top = 248
            .Left = 8 + 48 * i
            .Text = "表示"
            .FlatStyle = FlatStyle.System
            ' TabIndex carries the column index so that Buttons_Click can find the matching label.
            .TabIndex = i
        End With
        Me.Controls.Add(Btn)
        AddHandler Btn.Click, AddressOf Buttons_Click
    End Function

    Private Sub FormGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim k As Byte
        Dim X, Number As Integer
        Dim SumCorrect, SumTotal, SumRate As Integer
        If QuizAmount <> 0 Then
            ' With 25 questions the maximum is 15, so scrolling to the end shows questions 16 to
            ' 25.
            Dim iScrollAmount As Short = QuizAmount - 10
            If iScrollAmount < 0 Then iScrollAmount = 0
            Scroll.Minimum = 0 'Scrollbar設定
            Scroll.Maximum = iScrollAmount
            If QuizAmount > 10 Then
                For k = 0 To 9
                    GLbl(k)
                    GPic(k)
                    GBtn(k)
                    Labels(k).Text = CStr(k + 1)
                Next
            Else '問題数が10以下の場合
                For k = 0 To QuizAmount - 1
                    GLbl(k)
                    GPic(k)
                    GBtn(k)
                    Labels(k).Text = CStr(k + 1)
                    Scroll.Visible = False
                Next
            End If
        End If

        '===総合棒グラフ用算出処理===
        For X = 0 To UBound(UserAnswer, 1)
            ' Skips questions with a zero second count, which also avoids dividing by zero.
            If UserAnswer(X, 1) <> 0 Then
                SumCorrect += UserAnswer(X, 0)
                SumTotal += UserAnswer(X, 1)
                ' Rounds half up, so 2 of 3 gives 66.67 + 0.5, which becomes 67.
                SumRate = SumRate + Int(UserAnswer(X, 0) / UserAnswer(X, 1) * 100 + 0.5)
                Number += 1
            End If
        Next
        If Number <> 0 Then
            AllRate1 = Int(SumRate / Number)
            AllRate2 = Int(SumCorrect / SumTotal * 100 + 0.5)
            ' Weights the two rates 2:1, scales them to 250 pixels and inverts the result.
            ' AllRate1 = 60 and AllRate2 = 90 give (120 + 90) / 3 = 70, 70 × 2.5 = 175, so AllRate
            ' = 75.
            AllRate = 250 - Int(((AllRate1 * 2) + AllRate2) / 3 * 2.5)
        Else
            NoQuiz = True
        End If
    End Sub

    Private Sub Scroll_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles Scroll.Scroll
        Dim i As Int16
        For i = 1 To 10
            Labels(i - 1).Text = CStr(i + Scroll.Value)
            Graphic()
        Next
    End Sub

    Private Sub FormGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Graphic()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The question is only switched when either FMain toolbar button is enabled; the form
        ' closes either way.
        If FMain.ToolBarButton5.Enabled Or FMain.ToolBarButton6.Enabled Then
            Dim iValue As Integer
            ' The label text already includes the scroll offset, so it is the real question
            ' number.
            iValue = CInt(Labels(sender.TabIndex).Text)
            If iValue >= 1 And iValue <= QuizAmount Then
                PlayNumber = iValue
                Dim iSys As New ClassSystem
                ' QuizSetting takes a zero-based index.
                iSys.QuizSetting(PlayNumber - 1)
            Else
                MsgBox("予期せぬエラーにより、表示できません。", MsgBoxStyle.Critical)
            End If
        End If
        Me.Close()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Graphic()
    End Sub

    ''' <summary>
    ''' Draws with CreateGraphics, which leaves nothing persistent, so it must be called again after
    ''' any repaint.
    ''' </summary>
    Private Sub Graphic()
        'クイズ数が11以上か
        If QuizAmount > 10 Then
            For i As Short = 1 To 10
                Labels(i - 1).Text = CStr(i + Scroll.Value)
                Dim g As Graphics = Pictures(i - 1).CreateGraphics()
                g.Clear(Color.White)
                If UserAnswer(i + Scroll.Value - 1, 1) <> 0 Then
                    Dim BarHeight As Short
                    ' 3 correct of 4 gives 150 pixels, filled from y = 50 down to the bottom.
                    BarHeight = Int((200 * (UserAnswer(i + Scroll.Value - 1, 0) / UserAnswer(i + Scroll.Value - 1, 1))))
                    g.FillRectangle(Brushes.Red, 0, 200 - BarHeight, 40, BarHeight)
                Else
                    Dim p As New Pen(Color.Black, 3)
                    ' A question with a zero count gets a diagonal stroke instead of a bar.
                    g.DrawLine(p, 0, 0, 40, 210)
                    p.Dispose()
                End If
                g.Dispose()
            Next
        Else
            'クイズ数が10以下
            For i As Short = 1 To QuizAmount
                Labels(i - 1).Text = CStr(i + Scroll.Value)
                Dim g As Graphics = Pictures(i - 1).CreateGraphics()
                g.Clear(Color.White)
                If UserAnswer(i + Scroll.Value - 1, 1) <> 0 Then
                    Dim BarHeight As Short
                    BarHeight = Int(200 * (UserAnswer(i + Scroll.Value - 1, 0) / UserAnswer(i + Scroll.Value - 1, 1)))
                    g.FillRectangle(Brushes.Red, 0, 200 - BarHeight, 40, BarHeight)
                Else
                    Dim p As New Pen(Color.Black, 3)
                    g.DrawLine(p, 0, 0, 40, 210)
                    p.Dispose()
                End If
                g.Dispose()
            Next
        End If

        If Not NoQuiz Then
            Dim startP, endP As Point
            startP = New Point(0, 0)
            endP = New Point(64, 250)
            Dim GradientBrush As LinearGradientBrush = _
                New LinearGradientBrush(startP, endP, Color.Blue, Color.Red)

            ' The gradient runs from blue at the top-left to red at the bottom-right. The white
            ' rectangle of height AllRate then hides the part above the score.
            With PicAllLevel.CreateGraphics
                .Clear(Color.White)
                .FillRectangle(GradientBrush, 0, 0, 64, 250)
                .FillRectangle(Brushes.White, 0, 0, 250, AllRate)
                ' Ticks every 25 pixels mark each 10 percent; the one at 125 marks 50 percent and
                ' is drawn longer.
                For i As Int16 = 1 To 9
                    If i <> 5 Then
                        .DrawLine(Pens.Black, 0, 25 * i, 10, 25 * i)
                    Else
                        .DrawLine(Pens.Black, 0, 25 * i, 20, 25 * i)
                    End If
                Next i
                .Dispose()
            End With
            GradientBrush.Dispose()
        End If
    End Sub

    Private Sub FormGraph_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Stops the timer so its ticks no longer redraw the closed form.
        Timer1.Enabled = False
    End Sub

    Private Sub FormGraph_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Timer1.Enabled = False
    End Sub
End Class
