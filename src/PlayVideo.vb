' Plays a DirectX video inside an owner control as soon as it is constructed, and loops it by
' stopping and replaying on each Ending event until Disp unhooks that handler and disposes the
' video.
Imports Microsoft.DirectX.AudioVideoPlayback
Public Class PlayVideo
    Public plr As Video
    Public Sub New(ByVal path As String, ByVal owner As Control)
        plr = New Video(path)
        plr.Owner = owner
        plr.Play()
        AddHandler plr.Ending, AddressOf EndingVideo
    End Sub
    Private Sub EndingVideo(ByVal sender As Video, ByVal e As System.EventArgs)
        plr.Stop()
        plr.Play()
    End Sub

    Public Function GetVideo() As Video
        Return plr
    End Function

    Public Sub Disp()
        RemoveHandler plr.Ending, AddressOf EndingVideo
        plr.Stop()
        plr.Dispose()
    End Sub
End Class
