Imports System.IO

''' <summary>
''' Plays a sound file through System.Media.SoundPlayer. The path is taken relative to the
''' working folder. A file that is absent or cannot be played is skipped, so play goes on.
''' </summary>
Public Class SoundPlayer
    Private mstrPath As String

    Public Sub New(ByVal strPath As String)
        mstrPath = strPath.Replace("\"c, Path.DirectorySeparatorChar)
    End Sub

    Public Sub PlaySound()
        If Not File.Exists(mstrPath) Then
            Exit Sub
        End If
        Try
            Dim objPlayer As New System.Media.SoundPlayer(mstrPath)
            objPlayer.Play()
        Catch ex As Exception
        End Try
    End Sub
End Class
