Public Class FormSelectTexture
    Inherits Form
    Public SelectedValue As String
    Public ScreenVideo As Image
    Friend WithEvents TreeView1 As New TreeView
    Friend WithEvents TreeView2 As New TreeView
    Friend WithEvents TreeView3 As New TreeView
End Class
