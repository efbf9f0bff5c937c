Option Strict Off
Option Explicit On

'TITLE:     CRLibMatric
'PURPOSE:   Start of the person/registration selector (CRMATR) with the options the
'           form writes to MATRIC.

Namespace Global

    ''' <summary>Options of the person selector.</summary>
    Public Structure TD_Matric
        ' 0 = colaboradores, 1 = candidatos
        Public Candidato As Short
        Public Cadastro As Short
        Public PermiteSelecao As Boolean
        Public Pessoa As Short
        Public Situacao As Short
        Public TituloQuadro As String
    End Structure

    Module CRLibMatric

        Public MATRIC As TD_Matric = fNovoMatric()

        Private Function fNovoMatric() As TD_Matric
            Dim m As New TD_Matric
            m.PermiteSelecao = True
            m.TituloQuadro = ""
            Return m
        End Function

        ''' <summary>
        ''' Hands MATRIC, the company and the session connection to the selector and starts it.
        ''' False when the selector cannot start.
        ''' </summary>
        Public Function CR_fStartMATRIC(ByVal pCtl As CRSelMat80.CRMATR) As Boolean
            If pCtl Is Nothing Then Return False
            Try
                With pCtl
                    .CR_Candidato = MATRIC.Candidato
                    .CR_Cadastro = MATRIC.Cadastro
                    .CR_PermiteSelecao = MATRIC.PermiteSelecao
                    .CR_Pessoa = MATRIC.Pessoa
                    .CR_Situacao = MATRIC.Situacao
                    .CR_TituloQuadro = If(MATRIC.TituloQuadro, "")
                    .CR_CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CR_DBConexao = CR77LibLogin.HSIS.BDConexao
                    .CR_DBClasse = CR77LibLogin.HSIS.BDClasse
                    Return .CR_Inicializa()
                End With
            Catch ex As Exception
                CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Seleção de Pessoa", 0)
                Return False
            End Try
        End Function

    End Module

End Namespace
