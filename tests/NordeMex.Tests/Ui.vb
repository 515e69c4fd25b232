Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread, as the program does, and answers the dialogs they
''' open: each answer waits in Answers until a dialog it fits is shown.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Closer As Windows.Forms.Timer

    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>A DialogResult for a message box; a text for an input box, the password or a file dialog; Cancel closes any of them.</summary>
    Public ReadOnly Answers As New Queue(Of Object)
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "nordemex-tests-" & Process.GetCurrentProcess().Id)).FullName

    Public Sub Run(ByVal Body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each Item As Action In Work.GetConsumingEnumerable()
                                          Item()
                                      Next
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         If Closer Is Nothing Then
                             Closer = New Windows.Forms.Timer With {.Interval = 50}
                             AddHandler Closer.Tick, AddressOf Answer
                             Closer.Start()
                             StartProgram()
                         End If
                         Messages.Clear()
                         Answers.Clear()
                         Body()
                     Catch ex As Exception
                         Failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         ' Hands what the forms did to the display before the thread waits.
                         Pump(100)
                         Done.Set()
                     End Try
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>Starts the program as Main does: the splash, which opens FMain after 2 s.</summary>
    Private Sub StartProgram()
        Dim Splash As New FormStart
        Splash.Show()
        WaitFor(Function() FMain IsNot Nothing AndAlso FMain.Visible)
    End Sub

    Public Sub Pump(ByVal Milliseconds As Integer)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10)
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Throw New TimeoutException("the window did not come")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public Function Field(ByVal Owner As Object, ByVal Name As String) As Object
        Dim Kind As Type = Owner.GetType()
        Do Until Kind.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) IsNot Nothing
            Kind = Kind.BaseType
        Loop
        Return Kind.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Owner)
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not Dialog.Visible Then Continue For
            Dim Reply As Object = If(Answers.Count > 0, Answers.Peek(), Nothing)
            If TypeOf Reply Is Func(Of Form, Boolean) Then
                ' A test's own handling of one of the program's dialogs.
                If CType(Reply, Func(Of Form, Boolean))(Dialog) Then Answers.Dequeue()
            ElseIf Dialog.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(Dialog, "msgbox_text")))
                If TypeOf Reply Is DialogResult Then Answers.Dequeue() Else Reply = DialogResult.OK
                Dialog.DialogResult = CType(Reply, DialogResult)
            ElseIf Reply Is Nothing Then
                Continue For
            ElseIf Dialog.GetType().Name = "DialogForm" Then
                Dim Chooser As Object = Field(Dialog, "owner")
                Answers.Dequeue()
                If TypeOf Reply Is String Then
                    CType(Field(Chooser, "fileNameComboBox"), ComboBox).Text = Reply
                    CType(Field(Chooser, "openSaveButton"), Button).PerformClick()
                Else
                    CType(Field(Chooser, "cancelButton"), Button).PerformClick()
                End If
            ElseIf TypeOf Dialog Is FormPassword OrElse Dialog.GetType() Is GetType(Form) Then
                ' The password dialog, or the input box, which is a plain form with one text box.
                Answers.Dequeue()
                Dim Buttons = Dialog.Controls.OfType(Of Button)().ToList()
                If TypeOf Reply Is String Then
                    Dialog.Controls.OfType(Of TextBox)().First().Text = Reply
                    Buttons.First(Function(b) b.Text = "OK").PerformClick()
                Else
                    Buttons.First(Function(b) b.Text <> "OK").PerformClick()
                End If
            End If
        Next
    End Sub

    ''' <summary>Queues a test's own handling of the dialog of type T, run once it is shown.</summary>
    Public Sub OnDialog(Of T As Form)(ByVal Handle As Action(Of T))
        Answers.Enqueue(New Func(Of Form, Boolean)(Function(Dialog)
                                                       If Not TypeOf Dialog Is T Then Return False
                                                       ' Later, from the dialog's own loop, so that the dialogs it opens are answered too.
                                                       Dialog.BeginInvoke(Sub() Handle(CType(Dialog, T)))
                                                       Return True
                                                   End Function))
    End Sub

    ''' <summary>Raises a control's event as a click or a selection would, through its protected On... method.</summary>
    Public Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Dim Kind As Type = Target.GetType()
        Do Until Kind.GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {Args.GetType()}, Nothing) IsNot Nothing
            Kind = Kind.BaseType
        Loop
        Kind.GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Target, New Object() {Args})
    End Sub

    Public Sub Click(ByVal Button As ToolBarButton)
        Raise(FMain.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(Button))
    End Sub

    ''' <summary>The mark beside answer i: "right" (blue), "wrong" (red), or Nothing.</summary>
    Public Function Mark(ByVal i As Integer) As String
        If FMain.TFLbl(i).Image Is Nothing Then Return Nothing
        Return If(CType(FMain.TFLbl(i).Image, Bitmap).GetPixel(16, 16).B > 128, "right", "wrong")
    End Function

    ''' <summary>A help viewer for MONO_HELP_VIEWER that writes the file it is handed into Seen.</summary>
    Public Function HelpViewer(ByVal Seen As String) As String
        Dim Viewer As String = Seen & ".sh"
        File.WriteAllText(Viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Seen & """" & vbLf)
        Process.Start("chmod", "+x """ & Viewer & """").WaitForExit()
        Return Viewer
    End Function

    ''' <summary>Writes a quiz file: the information and setting parts, and the questions' inner XML.</summary>
    Public Function QuizFile(ByVal Name As String, ByVal Setting As String, ByVal ParamArray Questions() As String) As String
        Dim Xml As New Text.StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?><nordemex><information><title>" & Name & "</title><genre>テスト</genre><number>1</number><author>作者</author></information>")
        Xml.Append("<setting>" & Setting & "</setting><quiz>")
        For I As Integer = 0 To Questions.Length - 1
            Xml.Append("<ques" & (I + 1) & ">" & Questions(I) & "</ques" & (I + 1) & ">")
        Next
        Xml.Append("</quiz><text><long>長い文章です。</long><why>解説の文です。</why></text></nordemex>")
        Dim FilePath As String = Path.Combine(Folder, Name & ".amq")
        File.WriteAllText(FilePath, Xml.ToString())
        Return FilePath
    End Function

    ''' <summary>Opens a quiz through File > open and its file dialog.</summary>
    Public Sub OpenQuiz(ByVal FilePath As String)
        ChangeData = False
        Answers.Enqueue(FilePath)
        FMain.MenuOpen.PerformClick()
    End Sub

End Module
