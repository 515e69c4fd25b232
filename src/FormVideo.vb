Imports Microsoft.DirectX.AudioVideoPlayback

Public Class FormVideo

    Private WithEvents ourVideo As Video = Nothing

    '幅
    Dim VWidth As Integer
    '高さ
    Dim VHeight As Integer

    Private Sub FormVideo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The path is a plain concatenation of Setting_Setfile and ToolVideo, with no separator
        ' added.
        Dim VideoPath As String = Setting_Setfile & ToolVideo
        ' A failed load is swallowed here and ourVideo stays Nothing, so the Play call below
        ' throws and the message box reports it.
        Try
            ourVideo = New Video(VideoPath)
            ourVideo.Owner = Me

        Catch
        End Try
        Try
            ourVideo.Play()
            ' The native size is stored after playback starts and used by SizeChanged to keep the
            ' aspect ratio.
            VWidth = ourVideo.Size.Width
            VHeight = ourVideo.Size.Height
        Catch
            MsgBox(VideoPath & " を再生することができませんでした。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Me.Close()
        End Try

    End Sub

    Private Sub ourVideo_Ending(ByVal sender As Object, ByVal e As System.EventArgs) Handles ourVideo.Ending

        Me.Close()

    End Sub

    Private Sub FormVideo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Errors are ignored, e.g. when ourVideo is Nothing after a failed load.
        Try
            ourVideo.Stop()
            ourVideo.Dispose()
        Catch
        End Try

    End Sub

    Private Sub FormVideo_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Runs after every close path, including load failure and playback ending.
        FMain.VideoOpen = False
    End Sub

    Private Sub FormVideo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If VWidth > 0 And VHeight > 0 Then
            ' A 640x480 video at width 800 gives height Int(800*480/640) = 600.
            Me.Height = Int((Me.Width * VHeight) / VWidth)
        End If
    End Sub

End Class
