' Stand-in for Microsoft.DirectX.AudioVideoPlayback.Video (Managed DirectX, Windows only): it
' renders nothing. It keeps the members PlayVideo uses: it opens the file, takes an owner,
' plays and stops, raises Ending, and is disposed.
Imports System.Windows.Forms

Namespace Microsoft.DirectX.AudioVideoPlayback
    Public Class Video
        Implements IDisposable

        Public Event Ending(ByVal sender As Video, ByVal e As EventArgs)

        Public Sub New(ByVal fileName As String)
            If Not IO.File.Exists(fileName) Then Throw New IO.FileNotFoundException(fileName)
            Me.FileName = fileName
        End Sub

        Public ReadOnly Property FileName As String
        Public Property Owner As Control
        Public ReadOnly Property Playing As Boolean
            Get
                Return Playing_
            End Get
        End Property
        Private Playing_ As Boolean

        Public Sub Play()
            Playing_ = True
        End Sub

        Public Sub [Stop]()
            Playing_ = False
        End Sub

        ''' <summary>
        ''' Called where the video would reach its end.
        ''' </summary>
        Public Sub OnEnding()
            RaiseEvent Ending(Me, EventArgs.Empty)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Playing_ = False
            Owner = Nothing
        End Sub
    End Class
End Namespace
