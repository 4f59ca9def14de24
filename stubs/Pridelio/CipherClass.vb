' STAND-IN: the real CipherClass deciphers the video control's licence string that the program
' hides in its resources. That string stays hidden, so this stand-in deciphers nothing.
Namespace Global.Pridelio
    Public Class CipherClass
        Public Shared Function DecipherString(ByVal cipheredText As String, ByVal key As String) As String
            Return ""
        End Function
    End Class
End Namespace
