' Stand-in for the component library CRLib80 (shared enums and the session connection that the
' other component stand-ins use when they are not handed a connection).
Namespace CRLib80

    ' Kind of an error reported by the importers: warnings vs. fatal/table/internal/systemic errors.
    Public Enum crEnumTipoErro
        tpErAviso = 1
        crAviso = 1
        crenAviso = 1
        tpErFatal = 2
        crenErroTAbela = 3
        crInterno = 4
        crErroSistemico = 5
    End Enum

    ' The session connection and its database class (0 Access, 1 Oracle, 2 SQL Server style),
    ' set by the program's login code right after it opens the connection.
    Public Module CR_Conexao
        Public BD As ADODB.Connection
        Public Classe As Short = 2
    End Module

End Namespace
