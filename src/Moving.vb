Public Class Moving
    Public Sub New(ByVal owner As Control)
    End Sub
    Public Sub add(ByVal element As Control)
    End Sub
End Class
