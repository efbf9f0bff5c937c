' Stand-in for the maker's online licence service, which cannot be reached from here: it always
' refuses, and no key is ever made.
Namespace ServidorLicenca

    Public Module Servidor
        ' Asks the service for the key of customer customID. Always refuses: returns False and
        ' leaves chave empty.
        Public Function BuscaChaveCliente(customID As String, ByRef chave As String) As Boolean
            chave = ""
            Return False
        End Function
    End Module

End Namespace
