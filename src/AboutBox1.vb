Public Class AboutBox1
    Inherits Form
End Class
