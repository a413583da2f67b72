Namespace Global_defines
    Public Class WinForm
        ''' <summary>
        ''' Modifier flags that RegisterHotKey takes in fsModifiers.
        ''' </summary>
        Public Enum KEYMODIFIER
            MOD_ALT = 1
            MOD_CONTROL = 2
            MOD_SHIFT = 4
            MOD_WIN = 8
        End Enum
    End Class
End Namespace
