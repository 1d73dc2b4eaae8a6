' Plays two embedded sounds, one for success and one for error, through shared SoundPlayer
' instances. The constructor creates both players, and each play method creates its own player on
' demand if it is still missing.
Imports System
Imports System.Media
Public Class BSMusic
    Private Shared Player_true As SoundPlayer
    Private Shared Player_error As SoundPlayer
    ''' <summary>
    ''' Creating an instance replaces both shared players.
    ''' </summary>
    Public Sub New()
        Player_true = New SoundPlayer(My.Resources.dalnonix_true)
        Player_error = New SoundPlayer(My.Resources.dalnonix_error)
    End Sub
    Public Shared Function Trueduang() As Boolean
        Try
            If Player_true Is Nothing Then
                Player_true = New SoundPlayer(My.Resources.dalnonix_true)
            End If
            ' Play is asynchronous, so True means playback started, not that it finished; any
            ' exception yields False.
            Player_true.Play()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function Errorduang() As Boolean
        Try
            If Player_error Is Nothing Then
                Player_error = New SoundPlayer(My.Resources.dalnonix_error)
            End If
            ' Same contract as Trueduang: True once playback starts, False on any exception.
            Player_error.Play()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
