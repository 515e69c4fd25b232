' Module-wide shared state for the program: startup paths, info and setting strings, references to
' the four forms, current question and answer data, and a sound helper. The only behavior is
' SoundStart, which plays a file from the Sound folder beside the executable, and only while
' SoundMode is True.
Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Strings
Module Module1

    '----(起動のためのパス)----
    Public AppFile As String
    Public AMFile As String                 'ゲームファイル名
    Public RightFileName As String          'ゲームファイル名

    '---(初期設定）---
    Public SetFileFolder As String
    Public Info_Title As String
    Public Info_Genre As String
    Public Info_Number As String
    Public Info_Copyright As String
    Public Info_Author As String
    Public Info_Trademark As String
    Public Info_Comment As String
    Public Setting_Mode As Byte = 0
    Public Setting_Dictionary As String
    Public Setting_Setfile As String
    Public QuizAmount As Short              '問題の数

    Public FMain As FormMain                'フォームのアクセス
    Public FStart As FormStart
    Public FExplain As FormExplain
    Public FSearch As FormSearch

    Public AnswerNumber As Byte             '答えの数
    Public PlayNumber As Short              '現在の問題No.
    ''' <summary>
    ''' Declared without bounds, so it must be sized with ReDim before any element is read or
    ''' written.
    ''' </summary>
    Public Order() As Short                 '順番指定
    Public Type As Byte                     '参照する入力の型
    Public UserAnswer(,) As Byte            'ユーザー入力の情報

    Public TextBox_Num As Byte              'テキストボックスの数
    Public ComboBox_Num As Byte             'コンボボックスの数
    ''' <summary>
    ''' Bounds are inclusive, so this is an 8 by 10 grid of strings, and AnswerMark likewise holds 8
    ''' entries.
    ''' </summary>
    Public TBAnswers(7, 9) As String        'テキストボックスの解答
    Public AnswerMark(7) As String          '解答記号

    Public QuizUnit As String               '単位
    Public Unit() As Char                   'List記号
    Public UnitMode As Boolean              '問題別回答

    Public FilePath As String               'ファイルパス
    Public ChangeData As Boolean = False    '変更の有無(エラー用)

    '----音を鳴らす関数----
    Public Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
    ''' <summary>
    ''' Flag value 1 makes PlaySound start playback and return at once instead of blocking the
    ''' caller.
    ''' </summary>
    Const SND_ASYNC = &H1  '非同期再生をする
    Public SoundMode As Boolean
    ''' <summary>
    ''' With no return type under Option Strict Off it returns Object, and since nothing is assigned
    ''' it yields Nothing. For file "a.wav" it plays StartupPath\Sound\a.wav, and any exception from
    ''' the call is discarded.
    ''' </summary>
    Public Function SoundStart(ByVal file As String)
        If SoundMode Then
            Try
                PlaySound(Application.StartupPath & "\Sound\" & file, 0, SND_ASYNC)
            Catch
            End Try
        End If
    End Function

End Module
