Public Class FormSelectCallbacks
    Inherits Form
    Public SelectedValue As String
    Friend WithEvents CheckedListBox1 As New CheckedListBox
End Class
