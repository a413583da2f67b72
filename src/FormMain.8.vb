Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Function SaveAsDialog(ByVal always As Boolean) As Boolean
    End Function
    Private Sub SaveAs(ByVal path As String)
    End Sub
    Private Sub AppendScript(ByVal el As Control, ByVal ScriptString() As System.Text.StringBuilder)
    End Sub
    Public Sub DrawSelectionElement(ByVal element As Control)
    End Sub
    Public Sub SetButtonImg(ByVal element As Control, ByVal state As String)
        element.BackgroundImage = Image.FromFile(GdiPath(PathConfigure & "\" & CallByName(element.Tag, "texture_" & state, CallType.Get) & ".bmp"))
    End Sub
End Class
