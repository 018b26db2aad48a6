Imports System.IO

''' <summary>
''' Plays a sound file through System.Media.SoundPlayer on a thread of its own, so play goes on
''' while it sounds. The path is taken relative to the working folder. A file that is absent or
''' cannot be played is skipped.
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
        Dim strFullPath As String = Path.GetFullPath(mstrPath)
        Dim objThread As New Threading.Thread(Sub()
                                                  Try
                                                      Using objPlayer As New System.Media.SoundPlayer(strFullPath)
                                                          objPlayer.PlaySync()
                                                      End Using
                                                  Catch ex As Exception
                                                  End Try
                                              End Sub)
        objThread.IsBackground = True
        objThread.Start()
    End Sub
End Class
