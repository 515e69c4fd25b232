' Stand-in for Managed DirectX's Microsoft.DirectX.AudioVideoPlayback, a Windows-only library
' that no package registry serves. It sounds and draws nothing: it opens the file, keeps the
' play state, takes the play time (and a video's size) from a RIFF header (.wav, .avi), and
' raises Ending on the creating thread once that time has run out while playing.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Namespace Microsoft.DirectX.AudioVideoPlayback

    Public Class Audio
        Implements IDisposable

        Public Event Ending As EventHandler

        Private PlayTime As TimeSpan
        Private ReadOnly Played As New Diagnostics.Stopwatch()
        Private WithEvents Clock As New Timer() With {.Interval = 100}
        Protected FrameSize As Size

        Public Sub New(ByVal fileName As String)
            ' Throws as the real library does when the file cannot be opened.
            Using Stream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                ReadRiff(New BinaryReader(Stream))
            End Using
        End Sub

        Private Sub ReadRiff(ByVal Reader As BinaryReader)
            If Reader.BaseStream.Length < 12 OrElse New String(Reader.ReadChars(4)) <> "RIFF" Then Exit Sub
            Reader.ReadInt32()
            Reader.ReadChars(4)
            Dim BytesPerSecond As Integer
            Do While Reader.BaseStream.Position + 8 <= Reader.BaseStream.Length
                Dim Id As String = New String(Reader.ReadChars(4))
                Dim Length As Integer = Reader.ReadInt32()
                Dim NextChunk As Long = Reader.BaseStream.Position + Length + (Length And 1)
                Select Case Id
                    Case "LIST"
                        ' A list's own chunks follow its four-letter type.
                        NextChunk = Reader.BaseStream.Position + 4
                    Case "fmt "
                        Reader.ReadInt16() : Reader.ReadInt16() : Reader.ReadInt32()
                        BytesPerSecond = Reader.ReadInt32()
                    Case "data"
                        If BytesPerSecond > 0 Then PlayTime = TimeSpan.FromSeconds(Length / BytesPerSecond)
                    Case "avih"
                        Dim MicroSecPerFrame As Integer = Reader.ReadInt32()
                        Reader.ReadBytes(12)
                        Dim TotalFrames As Integer = Reader.ReadInt32()
                        Reader.ReadBytes(12)
                        FrameSize = New Size(Reader.ReadInt32(), Reader.ReadInt32())
                        PlayTime = TimeSpan.FromTicks(CLng(MicroSecPerFrame) * TotalFrames * 10)
                        Exit Sub
                End Select
                Reader.BaseStream.Position = NextChunk
            Loop
        End Sub

        Public Sub Play()
            Played.Start()
            Clock.Start()
        End Sub

        Public Sub Pause()
            Played.Stop()
            Clock.Stop()
        End Sub

        Public Sub [Stop]()
            Played.Reset()
            Clock.Stop()
        End Sub

        Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
            If PlayTime > TimeSpan.Zero AndAlso Played.Elapsed >= PlayTime Then
                Me.Stop()
                RaiseEvent Ending(Me, EventArgs.Empty)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Stop()
            Clock.Dispose()
        End Sub

    End Class

    Public Class Video
        Inherits Audio

        Public Sub New(ByVal fileName As String)
            MyBase.New(fileName)
        End Sub

        ' The control the video would be drawn on.
        Public Property Owner() As Control

        Public ReadOnly Property Size() As Size
            Get
                Return FrameSize
            End Get
        End Property

    End Class

End Namespace
