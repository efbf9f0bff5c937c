Option Strict Off
Option Explicit On

'TITLE:     CR77LibLogin
'PURPOSE:   Session of the module: HSIS holds the data of the logged user, of the
'           database connection and of the chosen company. CR77Lib.CR_f77Inicializa
'           fills it at start-up; cbEmpresa_Click of the MDI sets the company.

Namespace Global

    ''' <summary>
    ''' Session record (HSIS). Fields are written one by one by the callers, so HSIS is a field
    ''' and not a property.
    ''' </summary>
    Public Structure TD_HSIS
        ' Banco de dados: classe (0 Access, 1 Oracle, 2 SQL Server), conexao da sessao,
        ' string de conexao e nome da fonte de dados (DSN)
        Public BDClasse As Short
        Public BDConexao As ADODB.Connection
        Public BDCnxString As String
        Public BDDSN As String
        ' Empresa escolhida na selecao de empresa
        Public CodEmpresa As String
        Public NomeEmpresa As String
        ' Cliente (customizacoes "CSTnnnn")
        Public CustomID As String
        ' Modulo, versao e estacao
        Public NroModulo As Short
        Public VERSAO As String
        Public NroEstacao As Short
        Public DiretorioTemp As String
        ' Preferencias
        Public MostraTituloTBar As Boolean
        Public TipoPessoaPadrao As String
        ' Usuario logado
        Public UsrNome As String
        Public UsrNivel As Short
        Public UsrNomeNivel As String
        Public UsrPrivilegioNivel As String
    End Structure

    Module CR77LibLogin

        ' Numero do modulo de Curriculos e versao do modulo
        Public Const NRO_MODULO As Short = 10
        Public Const VERSAO_MODULO As String = "777"

        ''' <summary>
        ''' The session. Its connection object exists from the start (MDIForm_Load hands it to
        ''' oFator before CR_f77Inicializa opens it); the other fields get their defaults here and
        ''' their values in CR77Lib.CR_f77Inicializa.
        ''' </summary>
        Public HSIS As TD_HSIS = fNovaSessao()

        ''' <summary>Login dialogs and password change (SIS_USUARIO).</summary>
        Public oLogin As New CRLgnMgr80.CRGerenciadorLogin

        Private Function fNovaSessao() As TD_HSIS
            Dim h As New TD_HSIS
            h.BDClasse = 2
            h.BDConexao = New ADODB.Connection
            h.BDCnxString = ""
            h.BDDSN = ""
            h.CodEmpresa = ""
            h.NomeEmpresa = ""
            h.CustomID = ""
            h.NroModulo = NRO_MODULO
            h.VERSAO = VERSAO_MODULO
            h.NroEstacao = 1
            h.DiretorioTemp = System.IO.Path.GetTempPath()
            h.MostraTituloTBar = True
            h.TipoPessoaPadrao = "01"
            h.UsrNome = ""
            h.UsrNivel = 0
            h.UsrNomeNivel = ""
            h.UsrPrivilegioNivel = ""
            Return h
        End Function

        ''' <summary>
        ''' Hands the session connection to an object. Callers pass a property
        ''' (SetaConexao(.DBConexao)), which VB writes back after the call.
        ''' </summary>
        Public Sub SetaConexao(ByRef pCnx As ADODB.Connection)
            pCnx = HSIS.BDConexao
        End Sub

    End Module

End Namespace
