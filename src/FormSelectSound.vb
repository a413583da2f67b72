Public Class FormSelectSound
    Inherits Form
    Public SelectedValue As String
End Class
