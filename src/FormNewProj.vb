Public Class FormNewProj
    Inherits Form
End Class
