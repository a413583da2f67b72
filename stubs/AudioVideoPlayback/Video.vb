' Stand-in for Microsoft.DirectX.AudioVideoPlayback.Video (Managed DirectX, Windows only): it
' renders nothing. It keeps the members PlayVideo uses: it opens the file, takes an owner,
' plays and stops, has the event Ending, and is disposed.
Imports System.Windows.Forms

Namespace Microsoft.DirectX.AudioVideoPlayback
    Public Class Video
        Implements IDisposable

        Public Event Ending(ByVal sender As Video, ByVal e As EventArgs)

        Public Sub New(ByVal fileName As String)
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException(fileName)
        End Sub

        Public Property Owner As Control

        Public Sub Play()
        End Sub

        Public Sub [Stop]()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Owner = Nothing
        End Sub
    End Class
End Namespace
