' Stand-in for the security component CRSegMgr80: the resources of a module with the privilege a
' user has on each (SIS_RECURSO, SIS_USUARIO_RECURSO, SIS_USUARIO) and the user's restriction per
' company (SIS_USUARIO_EMPRESA). Reads through the session connection CRLib80.CR_Conexao.BD.
' A privilege string has one 'S'/'N' per position: 1 executa, 2 inclui/altera/grava, 3 exclui,
' 4 imprime.
Imports System.Data.Odbc

Namespace CRSegMgr80

    Public Enum crEnumModoBusca
        crRecursosModulo = 1
    End Enum

    Public Enum crEnumRetBusca
        crOk = 0
        crFinalTabela = 1
    End Enum

    ' Position of a privilege in the privilege string.
    Public Enum crEnumPrivilegios
        crExecuta = 1
        crModifica = 2
        CR2Altera = 2
        crPrivGravar = 2
        crsmPrvInclusao = 2
        privIncluir = 2
        CR3Exclui = 3
        crPrivExcluir = 3
        crsmPrvExclusAcesso = 3
        privExcluir = 3
        CR4Impressao = 4
        CR_PrivImprimir = 4
        crPrivImprimir = 4
    End Enum

    Public Class RecursoSistema
        Public Property NroModulo As Short
        Public Property CodUsuario As String = ""
        Public Property CustomID As String = ""

        Private ReadOnly mLinhas As New List(Of String())
        Private mPos As Integer
        Private mRetorno As crEnumRetBusca = crEnumRetBusca.crFinalTabela

        Public ReadOnly Property Retorno As crEnumRetBusca
            Get
                Return mRetorno
            End Get
        End Property

        ' Code of the current resource (SIS_RECURSO.CodRecurso).
        Public ReadOnly Property ItemID As String
            Get
                Return If(mRetorno = crEnumRetBusca.crOk, mLinhas(mPos)(0), "")
            End Get
        End Property

        ' The user's privilege on the current resource; the user's level privilege
        ' (SIS_USUARIO.PrivilegioNivel) when the user has no row of its own for it.
        Public ReadOnly Property PrivilegioIndividual As String
            Get
                Return If(mRetorno = crEnumRetBusca.crOk, mLinhas(mPos)(1), "")
            End Get
        End Property

        ' Reads the resources of module NroModulo (those of every customer and those of CustomID).
        Public Sub BuscaRecurso(Modo As crEnumModoBusca)
            mLinhas.Clear()
            mPos = 0
            Dim sql As String =
                "SELECT R.CodRecurso, COALESCE(UR.Privilegio, U.PrivilegioNivel, '') AS Privilegio" &
                " FROM SIS_RECURSO R" &
                " LEFT JOIN SIS_USUARIO U ON U.Codigo = ?" &
                " LEFT JOIN SIS_USUARIO_RECURSO UR ON UR.CodUsuario = U.Codigo" &
                " AND UR.NroModulo = R.NroModulo AND UR.CodRecurso = R.CodRecurso" &
                " WHERE R.NroModulo = ? AND (R.CustomID IS NULL OR R.CustomID = ?)" &
                " ORDER BY R.CodRecurso"
            Using cmd As New OdbcCommand(sql, Conexao())
                cmd.Parameters.Add("u", OdbcType.VarChar).Value = If(CodUsuario, "")
                cmd.Parameters.Add("m", OdbcType.SmallInt).Value = NroModulo
                cmd.Parameters.Add("c", OdbcType.VarChar).Value = If(CustomID, "")
                Using rd As OdbcDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        mLinhas.Add(New String() {CStr(rd(0)), CStr(rd(1))})
                    End While
                End Using
            End Using
            mRetorno = If(mLinhas.Count > 0, crEnumRetBusca.crOk, crEnumRetBusca.crFinalTabela)
        End Sub

        Public Sub BuscaProximo(Modo As crEnumModoBusca)
            If mRetorno <> crEnumRetBusca.crOk Then Exit Sub
            mPos += 1
            If mPos >= mLinhas.Count Then mRetorno = crEnumRetBusca.crFinalTabela
        End Sub

        Friend Shared Function Conexao() As OdbcConnection
            Dim bd As ADODB.Connection = CRLib80.CR_Conexao.BD
            If bd Is Nothing OrElse bd.OdbcConnection Is Nothing Then
                Throw New InvalidOperationException("A conexão com o banco de dados não está aberta.")
            End If
            Return bd.OdbcConnection
        End Function
    End Class

    Public Class CRGerenciadorSeguranca
        ' The logged user (SIS_USUARIO.Codigo).
        Public Property CR_CodUsuario As String = ""

        ' The user's restriction in the company (SIS_USUARIO_EMPRESA.TipoRestricao: 0 none,
        ' 2 by branch, 3 by lotação); 0 when the user has no row for it.
        Public Function CR_TipoRestricao(codEmpresa As String) As Short
            Using cmd As New OdbcCommand("SELECT TipoRestricao FROM SIS_USUARIO_EMPRESA WHERE CodUsuario = ? AND CodEmpresa = ?", RecursoSistema.Conexao())
                cmd.Parameters.Add("u", OdbcType.VarChar).Value = If(CR_CodUsuario, "")
                cmd.Parameters.Add("e", OdbcType.VarChar).Value = If(codEmpresa, "")
                Dim v As Object = cmd.ExecuteScalar()
                If v Is Nothing OrElse IsDBNull(v) Then Return 0
                Return CShort(v)
            End Using
        End Function
    End Class

End Namespace
