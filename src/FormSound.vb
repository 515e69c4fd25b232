' Plays one sound file, whose path is Module1.Setting_Setfile joined with
' ModulePassword.ToolSound. Load rejects .mid and .midi names and otherwise opens the file as a
' DirectX Audio object kept in ourAudio. The Start, Pause and Stop buttons drive that object and
' enable or disable each other to match the playback state. When playback ends, the buttons reset
' the same way as Stop. Closing stops and disposes the audio, then clears FMain.SoundOpen.
Partial Public Class FormSound

	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加します。

	End Sub

    ''' <summary>
    ''' WithEvents lets ourAudio_Ending receive the Ending event. This stays Nothing if Load returns
    ''' early, so Start's Catch then reports the error and closes the form.
    ''' </summary>
    Dim WithEvents ourAudio As Microsoft.DirectX.AudioVideoPlayback.Audio = Nothing

    Private Sub FormSound_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Only Start is usable until playback begins.
        Me.BtnPause.Enabled = False
        Me.BtnStop.Enabled = False

        'ファイルを開く
        Dim SoundPath As String
        Dim Tail4 As String
        SoundPath = Module1.Setting_Setfile & ModulePassword.ToolSound
        Tail4 = Microsoft.VisualBasic.Right(SoundPath, 4)

        Dim Tail5 As String
        Tail5 = Microsoft.VisualBasic.Right(SoundPath, 5)

        ' Compares the last four characters case by case, so "song.MID" gives ".MID" and is
        ' rejected.
        If Mid(Tail4, 1, 1) = "." And (Mid(Tail4, 2, 1) = "M" Or Mid(Tail4, 2, 1) = "m") And (Mid(Tail4, 3, 1) = "I" Or Mid(Tail4, 3, 1) = "i") And (Mid(Tail4, 4, 1) = "D" Or Mid(Tail4, 4, 1) = "d") Then
            Microsoft.VisualBasic.MsgBox("このアプリケーションは、MIDIファイルには対応していません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Covers the five-character extension, so "a.midi" gives ".midi" and is rejected.
        If Mid(Tail5, 1, 1) = "." And (Mid(Tail5, 2, 1) = "M" Or Mid(Tail5, 2, 1) = "m") And (Mid(Tail5, 3, 1) = "I" Or Mid(Tail5, 3, 1) = "i") And (Mid(Tail5, 4, 1) = "D" Or Mid(Tail5, 4, 1) = "d") And (Mid(Tail5, 5, 1) = "I" Or Mid(Tail5, 5, 1) = "i") Then
            Microsoft.VisualBasic.MsgBox("このアプリケーションは、MIDIファイルには対応していません。", MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
            ourAudio = New Microsoft.DirectX.AudioVideoPlayback.Audio(SoundPath)
        Catch
                Exit Sub
        End Try
    End Sub

    Private Sub BtnStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnStart.Click
        Try
            Me.BtnStart.Enabled = False
            Me.BtnPause.Enabled = True
            Me.BtnStop.Enabled = True
            ourAudio.Play()
        Catch
            Microsoft.VisualBasic.MsgBox(Module1.Setting_Setfile & ModulePassword.ToolSound & " を再生することができませんでした。", _
            MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub BtnPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPause.Click
        Me.BtnStart.Enabled = True
        Me.BtnPause.Enabled = False
        Me.BtnStop.Enabled = True
        ourAudio.Pause()
    End Sub

    Private Sub BtnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnStop.Click
        Me.BtnStart.Enabled = True
        Me.BtnPause.Enabled = False
        Me.BtnStop.Enabled = False
        ourAudio.Stop()
    End Sub

    Private Sub ourAudio_Ending(ByVal sender As Object, ByVal e As EventArgs) Handles ourAudio.Ending
        Me.BtnStart.Enabled = True
        Me.BtnPause.Enabled = False
        Me.BtnStop.Enabled = False
        ourAudio.Stop()
    End Sub

    Private Sub FormSound_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' The empty Catch also absorbs the failure when ourAudio was never created.
            ourAudio.Stop()
            ourAudio.Dispose()
        Catch

        End Try
    End Sub

    Private Sub FormSound_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        FMain.SoundOpen = False
    End Sub
End Class
