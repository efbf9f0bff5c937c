Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO
Imports Curric

'TITLE:     CR77Lib
'PURPOSE:   Shared library of the module: messages and errors (oErr), general helpers
'           (oLib), the global objects (oSQL, oModObj, oAudit, oFAD, oCalend, oProgresso,
'           oRegistry, oSegMgr), start-up of the module and of the company, privileges,
'           report and help paths, licence check and the global variables I_* / P_*.

Namespace Global

    ''' <summary>Module numbers (first argument of CR_f76BuscaPrivilegios).</summary>
    Public Enum crEnumNroModulo
        CR10Curriculos = 10
    End Enum

    ''' <summary>Kind of resource whose privilege is read (CR_f76BuscaPrivilegios).</summary>
    Public Enum crEnumTpPrivilegio
        CR1Opcao = 1
    End Enum

    ''' <summary>Factor of the profile being edited (I_PERFIL).</summary>
    Public Structure TD_PerfilFator
        Public P_prfCodGrupoFator As String
        Public P_prfCodFator As String
        Public P_prfDenomFator As String
        Public P_prfNroGrau As Short
    End Structure

    ''' <summary>
    ''' Connection data of the session (data source, user and password), handed to the report
    ''' engine's LogOnServer.
    ''' </summary>
    Public Class CR77RegConexao
        Private mFonteDados As String = ""
        Private mUserID As String = ""
        Private mUserPWD As String = ""

        Public ReadOnly Property FonteDados() As String
            Get
                FonteDados = mFonteDados
            End Get
        End Property
        Public ReadOnly Property UserID() As String
            Get
                UserID = mUserID
            End Get
        End Property
        Public ReadOnly Property UserPWD() As String
            Get
                UserPWD = mUserPWD
            End Get
        End Property

        Friend Sub CR_Define(ByVal pFonteDados As String, ByVal pUserID As String, ByVal pUserPWD As String)
            mFonteDados = pFonteDados
            mUserID = pUserID
            mUserPWD = pUserPWD
        End Sub
    End Class

    Module CR77Lib

        '------------------------------------------------------------------------------
        ' Variaveis globais
        '------------------------------------------------------------------------------
        ' Versao mostrada na barra de status (a licenca nao a altera)
        Public gVersaoLicenca As String = CR77LibLogin.VERSAO_MODULO & ".01"

        Public I_CurriculoAberto As Boolean
        Public I_dArgRet As Date
        ' Bloqueio por inatividade / horario restrito (Timer1 do MDI)
        Public I_ModBloqInatRestAcesso As Boolean
        Public I_ProcGeracaoAtivo As Short
        Public I_RestricaoHorario As Short
        Public I_TempoAnterior As Short
        ' Tempo maximo de inatividade, em minutos (0 = sem limite)
        Public I_TempoMaxInatividade As Short

        ' Empresas das tabelas de cargos, cursos e lotacoes da empresa corrente
        Public P_EmpCargo As String = ""
        Public P_EmpCurso As String = ""
        Public P_EmpLotac As String = ""

        ' Fator do perfil em edicao
        Public I_PERFIL As TD_PerfilFator
        Public P_prfCodGrupoFator As String = ""

        ' Tipo de lista "codigo e descricao" (tabela + Campo1/Campo2) da pick list
        Public Const crTIPO_CODDESC As Short = 0

        Public CR_oRegConexao As New CR77RegConexao

        '------------------------------------------------------------------------------
        ' Objetos globais
        '------------------------------------------------------------------------------
        Public oSQL As New CRSql80.CRSql
        Public oModObj As New CR77ModObj
        Public oRegistry As New CRRegMgr80.CRRegistro
        Public oSegMgr As New CRSegMgr80.CRGerenciadorSeguranca
        Public oAudit As New CR77Auditoria
        Public oFAD As New CR77FAD
        Public oCalend As New CR77Calendario
        Public oProgresso As New CR77Progresso

        ''' <summary>The same object as oModObj, under the name some forms use.</summary>
        Public ReadOnly Property CR_oModObj() As CR77ModObj
            Get
                CR_oModObj = oModObj
            End Get
        End Property

        ' Chave do cliente obtida no servico de licencas ("" = sem chave)
        Private sChaveCliente As String = ""

        '------------------------------------------------------------------------------
        ' oErr: mensagens e erros
        '------------------------------------------------------------------------------
        Public NotInheritable Class oErr

            ''' <summary>Database classes; CR_BAN_NENHUM = not set.</summary>
            Public Enum CRBanco As Short
                CR_BAN_NENHUM = -1
                CR_BAN_ACCESS = 0
                CR_BAN_ORACLE = 1
                CR_BAN_SQLSERVER = 2
            End Enum

            Private Sub New()
            End Sub

            ''' <summary>
            ''' Text of a message of the module's table, or "" for a number it does not hold.
            ''' </summary>
            Public Shared Function CR_fTextoMsg(ByVal pNroMsg As Integer) As String
                Select Case pNroMsg
                    Case 1 : Return "Os dados foram alterados e não foram gravados." & vbCrLf & "Deseja gravá-los agora?"
                    Case 12 : Return "Confirma a exclusão do registro?"
                    Case 14 : Return "Preenchimento obrigatório! Informe o conteúdo do campo."
                    Case 15 : Return "Registro já cadastrado! Inclusão não permitida."
                    Case 21 : Return "Mês inválido!"
                    Case 22 : Return "Data inválida!"
                    Case 24 : Return "Conteúdo inválido ou não informado!"
                    Case 45 : Return "Registro não encontrado! Alteração não permitida."
                    Case 126 : Return "Código inválido!"
                    Case 168 : Return "Ano inválido!"
                    Case 264 : Return "Selecione pelo menos um tipo de pessoa!"
                    Case 432 : Return "Informe o fator!"
                    Case 446 : Return "Informe o cargo interno correspondente!"
                    Case 579 : Return "Informe o código do cargo público!"
                    Case 580 : Return "Informe a denominação do cargo!"
                    Case 704 : Return "Ano inválido! Informe o ano com quatro dígitos."
                    Case 705 : Return "Dia inválido para o mês informado!"
                    Case 1002 : Return "Conexão com o banco de dados não informada!"
                    Case 1019 : Return "Erro na tradução do comando SQL."
                    Case 1020 : Return "Classe do banco de dados não informada!"
                    Case 1024 : Return "O registro não foi pesquisado (BuscaChave) antes da operação!"
                End Select
                Return ""
            End Function

            ''' <summary>
            ''' Shows an error or a message and returns the MsgBox result. Tipo 1: CodErro is a
            ''' number of the message table. Tipo 0: CodErro/Descricao are a run-time error; a
            ''' table number with no description shows the table text.
            ''' </summary>
            Public Shared Function CR_ExibeErros(ByVal CodErro As Integer, Optional ByVal Descricao As String = "", Optional ByVal Estilo As Integer = 16, Optional ByVal Titulo As String = "", Optional ByVal Tipo As Short = 0) As Integer
                Dim sTexto As String = CR_fTextoMsg(CodErro)
                Dim sDescr As String = If(Descricao, "").Trim()

                If Tipo = 1 OrElse sDescr = "" Then
                    If sTexto = "" Then
                        sTexto = If(Tipo = 1, "Mensagem nº " & CodErro, "Erro nº " & CodErro)
                    End If
                ElseIf sTexto = "" OrElse CodErro < 1000 Then
                    sTexto = "Erro nº " & CodErro
                End If
                If sDescr <> "" Then
                    sTexto = sTexto & vbCrLf & vbCrLf & sDescr
                End If
                Return fExibe(sTexto, Estilo, Titulo)
            End Function

            ''' <summary>Shows message number pNroMsg of the table; returns the MsgBox result.</summary>
            Public Shared Function CR_Msg(ByVal pNroMsg As Integer, Optional ByVal pEstilo As Integer = 64, Optional ByVal pTitulo As String = "") As Integer
                Dim sTexto As String = CR_fTextoMsg(pNroMsg)
                If sTexto = "" Then
                    sTexto = "Mensagem nº " & pNroMsg
                End If
                Return fExibe(sTexto, pEstilo, pTitulo)
            End Function

            ''' <summary>
            ''' Shows a run-time error (number and text) with the buttons of pEstilo; returns the
            ''' MsgBox result (5 = Ignore lets the caller go on).
            ''' </summary>
            Public Shared Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0, Optional ByVal pTitulo As String = "") As Integer
                Dim sTexto As String = "Erro nº " & pCodErro
                If If(pDescricao, "").Trim() <> "" Then
                    sTexto = sTexto & vbCrLf & vbCrLf & pDescricao.Trim()
                End If
                ' Sem icone informado, o erro aparece como critico.
                If (pEstilo And &H70) = 0 Then
                    pEstilo = pEstilo Or MsgBoxStyle.Critical
                End If
                Return fExibe(sTexto, pEstilo, pTitulo)
            End Function

            Private Shared Function fExibe(ByVal pTexto As String, ByVal pEstilo As Integer, ByVal pTitulo As String) As Integer
                If If(pTitulo, "").Trim() = "" Then
                    pTitulo = "Currículos"
                End If
                Return CInt(MsgBox(pTexto, CType(pEstilo, MsgBoxStyle), pTitulo))
            End Function

        End Class

        '------------------------------------------------------------------------------
        ' oLib: rotinas gerais
        '------------------------------------------------------------------------------
        Public NotInheritable Class oLib

            Private Shared ReadOnly cFormatosData() As String = {"dd/MM/yyyy", "d/M/yyyy"}

            Private Sub New()
            End Sub

            ''' <summary>Doubles the single quotes of a text for an SQL literal.</summary>
            Public Shared Function CR_fCheckTexto(ByVal pTexto As Object) As String
                If pTexto Is Nothing OrElse IsDBNull(pTexto) Then
                    Return ""
                End If
                Return Replace(CStr(pTexto), "'", "''")
            End Function

            ''' <summary>
            ''' Number written in the current culture (e.g. "1.234,5") as an SQL numeric literal
            ''' ("1234.5"); "0" for an empty text.
            ''' </summary>
            Public Shared Function CR_DesformatVlr(ByVal pValor As Object) As String
                Dim d As Double
                If pValor Is Nothing OrElse IsDBNull(pValor) Then
                    Return "0"
                End If
                If TypeOf pValor Is String Then
                    Dim s As String = CStr(pValor).Trim()
                    If s = "" Then
                        Return "0"
                    End If
                    If Not Double.TryParse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then
                        d = Val(s)
                    End If
                Else
                    d = CDbl(pValor)
                End If
                Return d.ToString("R", Globalization.CultureInfo.InvariantCulture)
            End Function

            ''' <summary>Numeric value of a field (0 for NULL or empty).</summary>
            Public Shared Function CR_fFormataValor(ByVal pValor As Object) As Double
                If pValor Is Nothing OrElse IsDBNull(pValor) Then
                    Return 0
                End If
                If TypeOf pValor Is String Then
                    Dim d As Double
                    If CStr(pValor).Trim() = "" Then
                        Return 0
                    End If
                    If Double.TryParse(CStr(pValor), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then
                        Return d
                    End If
                    Return Val(CStr(pValor))
                End If
                Return CDbl(pValor)
            End Function

            ''' <summary>True for a real calendar date written dd/mm/yyyy.</summary>
            Public Shared Function CR_fIsDate(ByVal pData As Object) As Boolean
                Dim d As Date
                Return fConverteData(pData, d)
            End Function

            ''' <summary>Number of days of the month (0 for an invalid month or year).</summary>
            Public Shared Function CR_fUltimoDiaMes(ByVal pMes As Integer, ByVal pAno As Integer) As Short
                If pMes < 1 OrElse pMes > 12 OrElse pAno < 1 OrElse pAno > 9999 Then
                    Return 0
                End If
                Return CShort(Date.DaysInMonth(pAno, pMes))
            End Function

            ''' <summary>
            ''' SQL date literal of a dd/mm/yyyy date (or a Date) for the database class:
            ''' 0 Access #mm/dd/yyyy#, 1 Oracle TO_DATE(...), 2 and others 'yyyy-mm-dd'.
            ''' NULL when the date is not valid.
            ''' </summary>
            Public Shared Function CR_FormatData(ByVal pData As Object, ByVal pClasseBD As Short) As String
                Dim d As Date
                If Not fConverteData(pData, d) Then
                    Return "NULL"
                End If
                Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
                Select Case pClasseBD
                    Case 0
                        Return "#" & d.ToString("MM/dd/yyyy", ci) & "#"
                    Case 1
                        Return "TO_DATE('" & d.ToString("dd/MM/yyyy", ci) & "','DD/MM/YYYY')"
                    Case Else
                        Return "'" & d.ToString("yyyy-MM-dd", ci) & "'"
                End Select
            End Function

            Private Shared Function fConverteData(ByVal pData As Object, ByRef pResult As Date) As Boolean
                If pData Is Nothing OrElse IsDBNull(pData) Then
                    Return False
                End If
                If TypeOf pData Is Date Then
                    pResult = CDate(pData)
                    Return True
                End If
                Return Date.TryParseExact(CStr(pData).Trim(), cFormatosData, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, pResult)
            End Function

        End Class

        ' Forwarders for the files that call these names without oErr / oLib.
        Public Function CR_TrataErros(ByVal pCodErro As Integer, ByVal pDescricao As String, Optional ByVal pEstilo As Integer = 0, Optional ByVal pTitulo As String = "") As Integer
            Return oErr.CR_TrataErros(pCodErro, pDescricao, pEstilo, pTitulo)
        End Function

        Public Function CR_fCheckTexto(ByVal pTexto As Object) As String
            Return oLib.CR_fCheckTexto(pTexto)
        End Function

        Public Function CR_DesformatVlr(ByVal pValor As Object) As String
            Return oLib.CR_DesformatVlr(pValor)
        End Function

        '------------------------------------------------------------------------------
        ' Acesso ao banco da sessao (comandos com parametros "?")
        '------------------------------------------------------------------------------
        ''' <summary>Rows of a parameterised query on the session connection.</summary>
        Friend Function CR_fLeRegistros(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As List(Of Object())
            Dim lista As New List(Of Object())
            Using cmd As OdbcCommand = fNovoComando(pSQL, pValores)
                Using rd As OdbcDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        Dim linha(rd.FieldCount - 1) As Object
                        rd.GetValues(linha)
                        lista.Add(linha)
                    End While
                End Using
            End Using
            Return lista
        End Function

        ''' <summary>Runs a parameterised command on the session connection.</summary>
        Friend Function CR_fExecutaSQL(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As Integer
            Using cmd As OdbcCommand = fNovoComando(pSQL, pValores)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Closes a recordset that is still open; Nothing or a closed one is left as it is.</summary>
        Public Sub CR_s77FechaRecordset(ByVal pRs As ADODB.Recordset)
            On Error Resume Next
            If Not pRs Is Nothing Then
                If pRs.State <> ADODB.ObjectStateEnum.adStateClosed Then pRs.Close()
            End If
        End Sub

        Private Function fNovoComando(ByVal pSQL As String, ByVal pValores() As Object) As OdbcCommand
            If CR77LibLogin.HSIS.BDConexao Is Nothing Then
                Throw New InvalidOperationException(oErr.CR_fTextoMsg(1002))
            End If
            Dim cmd As New OdbcCommand(pSQL, CR77LibLogin.HSIS.BDConexao.OdbcConnection)
            Dim i As Integer
            If pValores IsNot Nothing Then
                For i = 0 To pValores.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, If(pValores(i) Is Nothing, DBNull.Value, pValores(i)))
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Text of a field, "" for NULL.</summary>
        Friend Function CR_fTexto(ByVal pValor As Object) As String
            If pValor Is Nothing OrElse IsDBNull(pValor) Then
                Return ""
            End If
            Return CStr(pValor)
        End Function

        ''' <summary>Folder of the program (reports, help and images lie beside it).</summary>
        Friend Function CR_fDiretorioPrograma() As String
            Return AppDomain.CurrentDomain.BaseDirectory
        End Function

        '------------------------------------------------------------------------------
        ' Inicializacao do modulo e da empresa
        '------------------------------------------------------------------------------
        Private Function fAmbiente(ByVal pNome As String, ByVal pPadrao As String) As String
            Dim s As String = Environment.GetEnvironmentVariable(pNome)
            If s Is Nothing OrElse s = "" Then
                Return pPadrao
            End If
            Return s
        End Function

        ''' <summary>
        ''' Start-up of the module: reads the settings (CURRIC_DSN, CURRIC_DB_UID, CURRIC_DB_PWD,
        ''' CURRIC_CUSTOMID), opens the session connection in HSIS.BDConexao, runs the login and
        ''' reads the module options. False when the connection fails or the login is cancelled.
        ''' </summary>
        Public Function CR_f77Inicializa(ByVal pPrevInstance As Short, ByVal pComando As String, ByVal pModo As Short) As Boolean
            Dim sDSN As String = fAmbiente("CURRIC_DSN", "CURRIC")
            Dim sUID As String = fAmbiente("CURRIC_DB_UID", "curric")
            Dim sPWD As String = fAmbiente("CURRIC_DB_PWD", "curric")
            Dim oPerfil As CRLgnMgr80.CRPerfil
            Dim sValor As String = ""

            With CR77LibLogin.HSIS
                .NroModulo = CR77LibLogin.NRO_MODULO
                .VERSAO = CR77LibLogin.VERSAO_MODULO
                .BDClasse = 2
                .NroEstacao = 1
                .DiretorioTemp = Path.GetTempPath()
                .CustomID = fAmbiente("CURRIC_CUSTOMID", "")
                .BDDSN = sDSN
                .BDCnxString = "DSN=" & sDSN & ";UID=" & sUID & ";PWD=" & sPWD
                .TipoPessoaPadrao = "01"
                .CodEmpresa = ""
                .NomeEmpresa = ""
            End With
            gVersaoLicenca = CR77LibLogin.HSIS.VERSAO & ".01"
            CR_oRegConexao.CR_Define(sDSN, sUID, sPWD)

            ' Conexao da sessao: o objeto ja existe (o MDI o entregou ao oFator).
            Try
                If CR77LibLogin.HSIS.BDConexao Is Nothing Then
                    CR77LibLogin.HSIS.BDConexao = New ADODB.Connection
                End If
                If CR77LibLogin.HSIS.BDConexao.State <> 0 Then
                    CR77LibLogin.HSIS.BDConexao.Close()
                End If
                CR77LibLogin.HSIS.BDConexao.Open(CR77LibLogin.HSIS.BDCnxString)
            Catch ex As Exception
                MsgBox("Não foi possível conectar ao banco de dados (DSN " & sDSN & ")." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Conexão")
                Return False
            End Try
            CRLib80.CR_Conexao.BD = CR77LibLogin.HSIS.BDConexao
            CRLib80.CR_Conexao.Classe = CR77LibLogin.HSIS.BDClasse

            ' Login do usuario
            oPerfil = CR77LibLogin.oLogin.CR_Login(CR77LibLogin.HSIS.BDConexao)
            If oPerfil Is Nothing OrElse oPerfil.CR_UserID = "" Then
                Return False
            End If
            With CR77LibLogin.HSIS
                .UsrNome = oPerfil.CR_UserID
                .UsrNivel = oPerfil.CR_UserNivel
                .UsrNomeNivel = oPerfil.CR_UserNomeNivel
                .UsrPrivilegioNivel = oPerfil.CR_UserPrivilegioNivel
            End With
            oAudit.CR_aUserID = UCase(CR77LibLogin.HSIS.UsrNome)
            oAudit.CR_aCodEmpresa = ""
            oSegMgr.CR_CodUsuario = CR77LibLogin.HSIS.UsrNome

            ' Opcoes do modulo: 1 = tempo maximo de inatividade (minutos), 2 = restricao de horario
            I_TempoMaxInatividade = CShort(oFAD.CR_fGetOpcaoModulo(CR77LibLogin.NRO_MODULO, 1, sValor))
            I_RestricaoHorario = CShort(oFAD.CR_fGetOpcaoModulo(CR77LibLogin.NRO_MODULO, 2, sValor))
            I_ModBloqInatRestAcesso = False
            I_TempoAnterior = 0

            ' Panel 1 of the main window shows the data source in use and who is logged in.
            CR77LibView.FMDI.stBar.Panels(1).Text = sDSN & " (" & CR77LibLogin.HSIS.UsrNome & ")"
            ' The main window's timer checks the idle time and the restricted hours every second.
            CR77LibView.FMDI.Timer1.Interval = 1000
            oAudit.CR_Registra("Entrada no Módulo")
            Return True
        End Function

        ''' <summary>Pending database updates: 0 = none (the schema ships with the program).</summary>
        Public Function CR_f77VerificaAtualizacao() As Short
            Return 0
        End Function

        ''' <summary>
        ''' Starts the company written to HSIS.CodEmpresa: reads EMPRESA and sets the companies of
        ''' the job, course and lotação tables (the company itself when none is given).
        ''' </summary>
        Public Function CR_f77IniciaEmpresa() As Boolean
            Dim lista As List(Of Object())
            Dim sCod As String = If(CR77LibLogin.HSIS.CodEmpresa, "")

            Try
                lista = CR_fLeRegistros("SELECT NomeEmpresa, CodEmpresaCargo, CodEmpresaCurso, CodEmpresaLotacao FROM EMPRESA WHERE CodEmpresa = ?", sCod)
                If lista.Count = 0 Then
                    MsgBox("Empresa " & sCod & " não cadastrada!", MsgBoxStyle.Critical, "Seleção de Empresa")
                    Return False
                End If
                If CR77LibLogin.HSIS.UsrNivel <> 0 Then
                    If CR_fLeRegistros("SELECT CodEmpresa FROM SIS_USUARIO_EMPRESA WHERE CodUsuario = ? AND CodEmpresa = ?", CR77LibLogin.HSIS.UsrNome, sCod).Count = 0 Then
                        MsgBox("Usuário sem acesso à empresa " & sCod & "!", MsgBoxStyle.Critical, "Seleção de Empresa")
                        Return False
                    End If
                End If
            Catch ex As Exception
                oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Seleção de Empresa", 0)
                Return False
            End Try

            If CR77LibLogin.HSIS.NomeEmpresa = "" Then
                CR77LibLogin.HSIS.NomeEmpresa = CR_fTexto(lista(0)(0))
            End If
            P_EmpCargo = fEmpresaOu(lista(0)(1), sCod)
            P_EmpCurso = fEmpresaOu(lista(0)(2), sCod)
            P_EmpLotac = fEmpresaOu(lista(0)(3), sCod)
            Return True
        End Function

        Private Function fEmpresaOu(ByVal pValor As Object, ByVal pPadrao As String) As String
            Dim s As String = CR_fTexto(pValor).Trim()
            If s = "" Then
                Return pPadrao
            End If
            Return s
        End Function

        ''' <summary>Closes what the module opened: progress window, audit of the exit, session connection.</summary>
        Public Sub CR_s77FechaCustomizacoes()
            oProgresso.CR_Termina()
            If CR77LibLogin.HSIS.UsrNome <> "" Then
                oAudit.CR_Registra("Saída do Módulo")
            End If
            Try
                If CR77LibLogin.HSIS.BDConexao IsNot Nothing AndAlso CR77LibLogin.HSIS.BDConexao.State <> 0 Then
                    CR77LibLogin.HSIS.BDConexao.Close()
                End If
            Catch
                ' A conexao ja estava fechada ou caiu: nada mais a fechar.
            End Try
        End Sub

        ''' <summary>Asks whether to end the module; True (cancel closing) when the answer is No.</summary>
        Public Function CR_f76ConfirmaEncerramento() As Boolean
            Return MsgBox("Deseja encerrar o Módulo de Currículos?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Encerramento") = MsgBoxResult.No
        End Function

        '------------------------------------------------------------------------------
        ' Privilegios
        '------------------------------------------------------------------------------
        ''' <summary>
        ''' True when the privilege string grants kind pTipo (1 executa, 2 inclui/altera,
        ''' 3 exclui, 4 imprime: "S" at that position). Level 0 users have every privilege.
        ''' pModo 0 tells the user when the privilege is refused.
        ''' </summary>
        Public Function CR_f76ChecaUsrPriv(ByVal pPrivilegio As String, ByVal pTipo As Integer, Optional ByVal pModo As Short = 0) As Boolean
            Dim sPriv As String = If(pPrivilegio, "")
            Dim sAcao As String

            If CR77LibLogin.HSIS.UsrNivel = 0 Then
                Return True
            End If
            If pTipo >= 1 AndAlso pTipo <= sPriv.Length AndAlso UCase(Mid(sPriv, pTipo, 1)) = "S" Then
                Return True
            End If
            If pModo = 0 Then
                Select Case pTipo
                    Case 1 : sAcao = "executar esta opção"
                    Case 2 : sAcao = "incluir ou alterar"
                    Case 3 : sAcao = "excluir"
                    Case 4 : sAcao = "imprimir"
                    Case Else : sAcao = "esta operação"
                End Select
                MsgBox("Usuário sem privilégio para " & sAcao & "!", MsgBoxStyle.Critical, "Privilégio")
            End If
            Return False
        End Function

        ''' <summary>
        ''' Privilege string of the logged user on a resource of a module (SIS_USUARIO_RECURSO),
        ''' or the privilege of the user's level when the resource has none of its own.
        ''' </summary>
        Public Function CR_f76BuscaPrivilegios(ByVal pModulo As crEnumNroModulo, ByVal pCodRecurso As String, Optional ByVal pTipo As crEnumTpPrivilegio = crEnumTpPrivilegio.CR1Opcao) As String
            Dim lista As List(Of Object())
            Try
                lista = CR_fLeRegistros("SELECT Privilegio FROM SIS_USUARIO_RECURSO WHERE CodUsuario = ? AND NroModulo = ? AND CodRecurso = ?", CR77LibLogin.HSIS.UsrNome, CShort(pModulo), pCodRecurso)
                If lista.Count > 0 Then
                    Return CR_fTexto(lista(0)(0))
                End If
            Catch ex As Exception
                oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Privilégios", 0)
            End Try
            Return If(CR77LibLogin.HSIS.UsrPrivilegioNivel, "")
        End Function

        '------------------------------------------------------------------------------
        ' Relatorios e ajuda
        '------------------------------------------------------------------------------
        ''' <summary>Report file of a report name: folder "Relatorios" beside the program.</summary>
        Public Function CR_f76MontaNomeExterno(ByVal pNome As String, Optional ByVal pCustomizado As Boolean = False, Optional ByVal pNro As Short = 0) As String
            Return Path.Combine(Path.Combine(CR_fDiretorioPrograma(), "Relatorios"), pNome & ".rpt")
        End Function

        ''' <summary>
        ''' Selection-formula fragment that limits a report to the branches (TipoRestricao 2) or
        ''' lotações (3) the user may see in the company; "" without restriction.
        ''' </summary>
        Public Function CR_GetSqlRelRestricao(ByVal pCodEmpresa As String, ByVal pCampoFilial As String, ByVal pCampoLotacao As String, ByVal pTipoRestricao As Short) As String
            Dim lista As List(Of Object())
            Dim sItens As String = ""
            Dim linha As Object()

            If CR77LibLogin.HSIS.UsrNivel = 0 Then
                Return ""
            End If
            Try
                Select Case pTipoRestricao
                    Case 2
                        lista = CR_fLeRegistros("SELECT NroFilial FROM SIS_USUARIO_FILIAL WHERE CodUsuario = ? AND CodEmpresa = ? ORDER BY NroFilial", CR77LibLogin.HSIS.UsrNome, pCodEmpresa)
                        For Each linha In lista
                            sItens = sItens & If(sItens = "", "", ",") & CStr(CInt(linha(0)))
                        Next
                        If sItens = "" Then sItens = "-1"
                        Return " and " & pCampoFilial & " in [" & sItens & "]"
                    Case 3
                        lista = CR_fLeRegistros("SELECT CodLotacao FROM SIS_USUARIO_LOTACAO WHERE CodUsuario = ? AND CodEmpresa = ? ORDER BY CodLotacao", CR77LibLogin.HSIS.UsrNome, pCodEmpresa)
                        For Each linha In lista
                            sItens = sItens & If(sItens = "", "", ",") & "'" & Replace(CR_fTexto(linha(0)), "'", "''") & "'"
                        Next
                        If sItens = "" Then sItens = "''"
                        Return " and " & pCampoLotacao & " in [" & sItens & "]"
                End Select
            Catch ex As Exception
                oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Restrição de Acesso", 0)
            End Try
            Return ""
        End Function

        ''' <summary>Help file beside the program.</summary>
        Public Function CR_f76SetCaminhoAjuda(ByVal pArquivo As String) As String
            Return Path.Combine(CR_fDiretorioPrograma(), pArquivo)
        End Function

        Private oAjuda As New HelpProvider

        ''' <summary>
        ''' Joins a form to the help file: F1 opens the topic of the form's HelpContextID.
        ''' Nothing is joined while the help file does not exist.
        ''' </summary>
        Public Sub setaHelpContextID(ByVal pForm As Object)
            Dim f As Form = TryCast(pForm, Form)
            Dim sArquivo As String
            Dim nContexto As Integer = 0

            If f Is Nothing Then Exit Sub
            sArquivo = If(VisualBasic6_Support.App6.HelpFile, "")
            If sArquivo = "" OrElse Not File.Exists(sArquivo) Then Exit Sub

            Try
                nContexto = CInt(pForm.HelpContextID)
            Catch
                nContexto = 0
            End Try
            oAjuda.HelpNamespace = sArquivo
            If nContexto > 0 Then
                oAjuda.SetHelpNavigator(f, HelpNavigator.TopicId)
                oAjuda.SetHelpKeyword(f, CStr(nContexto))
            Else
                oAjuda.SetHelpNavigator(f, HelpNavigator.TableOfContents)
            End If
            oAjuda.SetShowHelp(f, True)
        End Sub

        '------------------------------------------------------------------------------
        ' Licenca
        '------------------------------------------------------------------------------
        ''' <summary>
        ''' Asks the licence service for the customer's key. The service refuses (no key is
        ''' ever made): the module goes on with its own version string and no key.
        ''' </summary>
        Public Function fBuscaChaveClienteNaMitadex() As Boolean
            Return fPedeChaveCliente()
        End Function

        ''' <summary>
        ''' Checks the customer's key after a company is chosen: False while the licence service
        ''' has given no key. The callers go on either way.
        ''' </summary>
        Public Function fVerificaChaveCripto() As Boolean
            If sChaveCliente = "" Then
                Call fPedeChaveCliente()
            End If
            Return sChaveCliente <> ""
        End Function

        Private Function fPedeChaveCliente() As Boolean
            Dim sChave As String = ""
            If ServidorLicenca.Servidor.BuscaChaveCliente(CR77LibLogin.HSIS.CustomID, sChave) AndAlso sChave <> "" Then
                sChaveCliente = sChave
                Return True
            End If
            sChaveCliente = ""
            Return False
        End Function

    End Module

    '----------------------------------------------------------------------------------
    ' oAudit: trilha de auditoria (SIS_AUDITORIA)
    '----------------------------------------------------------------------------------
    Public Class CR77Auditoria
        Private mCodEmpresa As String = ""
        Private mUserID As String = ""

        Public Property CR_aCodEmpresa() As String
            Get
                CR_aCodEmpresa = mCodEmpresa
            End Get
            Set(ByVal Value As String)
                mCodEmpresa = If(Value, "")
            End Set
        End Property

        Public Property CR_aUserID() As String
            Get
                CR_aUserID = mUserID
            End Get
            Set(ByVal Value As String)
                mUserID = If(Value, "")
            End Set
        End Property

        ''' <summary>Writes one line of the audit trail for the user, company, module and station.</summary>
        Public Sub CR_Registra(ByVal pTexto As String)
            Dim sUser As String = mUserID
            Dim sTexto As String = If(pTexto, "")
            If sUser = "" Then sUser = UCase(If(CR77LibLogin.HSIS.UsrNome, ""))
            If sTexto.Length > 255 Then sTexto = sTexto.Substring(0, 255)
            Try
                CR77Lib.CR_fExecutaSQL("INSERT INTO SIS_AUDITORIA (DataHora, CodUsuario, CodEmpresa, NroModulo, NroEstacao, Descricao) VALUES (?, ?, ?, ?, ?, ?)",
                                       Now, sUser, If(mCodEmpresa = "", Nothing, mCodEmpresa),
                                       CR77LibLogin.HSIS.NroModulo, CR77LibLogin.HSIS.NroEstacao, sTexto)
            Catch ex As Exception
                ' A trilha de auditoria nao interrompe o trabalho do usuario.
                Debug.WriteLine("Auditoria: " & ex.Message)
            End Try
        End Sub
    End Class

    '----------------------------------------------------------------------------------
    ' oFAD: opcoes dos modulos (SIS_OPCAO_MODULO)
    '----------------------------------------------------------------------------------
    Public Class CR77FAD
        ''' <summary>
        ''' Reads option pOpcao of module pModulo into pValor ("" when absent) and returns it as
        ''' a number (0 when absent or not numeric).
        ''' </summary>
        Public Function CR_fGetOpcaoModulo(ByVal pModulo As Short, ByVal pOpcao As Short, ByRef pValor As String) As Double
            Dim lista As List(Of Object())
            pValor = ""
            Try
                lista = CR77Lib.CR_fLeRegistros("SELECT Valor FROM SIS_OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?", pModulo, pOpcao)
                If lista.Count > 0 Then
                    pValor = CR77Lib.CR_fTexto(lista(0)(0))
                End If
            Catch ex As Exception
                CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Opções do Módulo", 0)
                Return 0
            End Try
            Return Val(pValor.Trim())
        End Function
    End Class

    '----------------------------------------------------------------------------------
    ' oCalend: calendario
    '----------------------------------------------------------------------------------
    Public Class CR77Calendario
        ''' <summary>
        ''' Shows the calendar on pData (dd/mm/yyyy, or today) and returns the chosen date; an
        ''' empty Date (Nothing) when the user cancels.
        ''' </summary>
        Public Function CR_GetData(Optional ByVal pData As Object = "") As Date
            Dim d As Date = Today
            Dim s As String = If(pData Is Nothing OrElse IsDBNull(pData), "", CStr(pData))
            If TypeOf pData Is Date Then
                d = CDate(pData)
            ElseIf CR77Lib.oLib.CR_fIsDate(s) Then
                d = Date.ParseExact(s.Trim(), {"dd/MM/yyyy", "d/M/yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None)
            End If
            Using f As New frmCalendario
                f.mcData.Value = d
                If f.ShowDialog() = DialogResult.OK Then
                    Return f.mcData.Value.Date
                End If
            End Using
            Return Nothing
        End Function
    End Class

    ''' <summary>Date-picker dialog of oCalend.</summary>
    Public Class frmCalendario
        Inherits Form

        Public WithEvents mcData As DateTimePicker
        Public WithEvents cmdOK As Button
        Public WithEvents cmdCancela As Button

        Public Sub New()
            MyBase.New()
            Me.Name = "frmCalendario"
            Me.Text = "Calendário"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen

            ' A date box with up/down arrows (the month grid of MonthCalendar does not draw under Mono).
            mcData = New DateTimePicker
            mcData.Name = "mcData"
            mcData.Format = DateTimePickerFormat.Short
            mcData.ShowUpDown = True
            mcData.Location = New Point(10, 10)

            cmdOK = New Button
            cmdOK.Name = "cmdOK"
            cmdOK.Text = "OK"
            cmdOK.DialogResult = DialogResult.OK
            cmdOK.Size = New Size(80, 25)

            cmdCancela = New Button
            cmdCancela.Name = "cmdCancela"
            cmdCancela.Text = "Cancela"
            cmdCancela.DialogResult = DialogResult.Cancel
            cmdCancela.Size = New Size(80, 25)

            Me.Controls.Add(mcData)
            Me.Controls.Add(cmdOK)
            Me.Controls.Add(cmdCancela)
            Dim nLarg As Integer = Math.Max(mcData.Width, 180)
            cmdCancela.Location = New Point(10 + nLarg - cmdCancela.Width, mcData.Bottom + 10)
            cmdOK.Location = New Point(cmdCancela.Left - cmdOK.Width - 8, cmdCancela.Top)
            Me.ClientSize = New Size(nLarg + 20, cmdOK.Bottom + 10)
            Me.AcceptButton = cmdOK
            Me.CancelButton = cmdCancela
        End Sub
    End Class

    '----------------------------------------------------------------------------------
    ' oProgresso: janela de progresso dos processos longos
    '----------------------------------------------------------------------------------
    Public Class CR77Progresso
        Private mForm As frmProgresso
        Private mAtivaGlobal As Short
        Private mPermiteInterromper As Boolean = True
        Private mTituloJanela As String = "Processando"
        Private mTituloProcesso As String = ""

        ''' <summary>Percentage of the whole process (global bar); 0 / False hides the bar.</summary>
        Public Property CR_iAtivaGlobal() As Short
            Get
                CR_iAtivaGlobal = mAtivaGlobal
            End Get
            Set(ByVal Value As Short)
                mAtivaGlobal = Value
                sAtualiza()
            End Set
        End Property

        Public Property CR_iPermiteInterromper() As Boolean
            Get
                CR_iPermiteInterromper = mPermiteInterromper
            End Get
            Set(ByVal Value As Boolean)
                mPermiteInterromper = Value
                sAtualiza()
            End Set
        End Property

        Public Property CR_iTituloJanela() As String
            Get
                CR_iTituloJanela = mTituloJanela
            End Get
            Set(ByVal Value As String)
                mTituloJanela = If(Value, "")
                sAtualiza()
            End Set
        End Property

        Public Property CR_iTituloProcesso() As String
            Get
                CR_iTituloProcesso = mTituloProcesso
            End Get
            Set(ByVal Value As String)
                mTituloProcesso = If(Value, "")
                sAtualiza()
            End Set
        End Property

        ''' <summary>
        ''' Shows the progress (opening the window if needed) and lets the window answer the
        ''' user; returns True once the user has pressed Interromper.
        ''' </summary>
        Public Function CR_SetProgresso(ByVal pTexto As String, ByVal pPercentual As Short) As Boolean
            If mForm Is Nothing OrElse mForm.IsDisposed Then
                mForm = New frmProgresso
                Dim fOwner As Form = CR77LibView.FMDI
                If fOwner IsNot Nothing AndAlso Not fOwner.IsDisposed AndAlso fOwner.Visible Then
                    mForm.Show(fOwner)
                Else
                    mForm.Show()
                End If
            End If
            mForm.lblTexto.Text = If(pTexto, "")
            mForm.pbProcesso.Value = fLimita(pPercentual)
            sAtualiza()
            Application.DoEvents()
            If mForm Is Nothing OrElse mForm.IsDisposed Then
                Return False
            End If
            Return mForm.Interrompido
        End Function

        ''' <summary>Closes the progress window.</summary>
        Public Sub CR_Termina()
            If mForm IsNot Nothing AndAlso Not mForm.IsDisposed Then
                mForm.PodeFechar = True
                mForm.Close()
                mForm.Dispose()
            End If
            mForm = Nothing
        End Sub

        Private Sub sAtualiza()
            If mForm Is Nothing OrElse mForm.IsDisposed Then Exit Sub
            mForm.Text = mTituloJanela
            mForm.lblProcesso.Text = mTituloProcesso
            mForm.cmdInterrompe.Visible = mPermiteInterromper
            mForm.pbGlobal.Visible = mAtivaGlobal > 0
            mForm.pbGlobal.Value = fLimita(mAtivaGlobal)
        End Sub

        Private Shared Function fLimita(ByVal pValor As Integer) As Integer
            Return Math.Max(0, Math.Min(100, pValor))
        End Function
    End Class

    ''' <summary>Progress window of oProgresso.</summary>
    Public Class frmProgresso
        Inherits Form

        Public WithEvents lblProcesso As Label
        Public WithEvents lblTexto As Label
        Public WithEvents pbProcesso As ProgressBar
        Public WithEvents pbGlobal As ProgressBar
        Public WithEvents cmdInterrompe As Button
        Public Interrompido As Boolean
        Public PodeFechar As Boolean

        Public Sub New()
            MyBase.New()
            Me.Name = "frmProgresso"
            Me.Text = "Processando"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.ControlBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(400, 150)

            lblProcesso = New Label
            lblProcesso.Name = "lblProcesso"
            lblProcesso.Location = New Point(12, 10)
            lblProcesso.Size = New Size(376, 18)

            lblTexto = New Label
            lblTexto.Name = "lblTexto"
            lblTexto.Location = New Point(12, 30)
            lblTexto.Size = New Size(376, 18)

            pbProcesso = New ProgressBar
            pbProcesso.Name = "pbProcesso"
            pbProcesso.Location = New Point(12, 52)
            pbProcesso.Size = New Size(376, 20)
            pbProcesso.Minimum = 0
            pbProcesso.Maximum = 100

            pbGlobal = New ProgressBar
            pbGlobal.Name = "pbGlobal"
            pbGlobal.Location = New Point(12, 80)
            pbGlobal.Size = New Size(376, 20)
            pbGlobal.Minimum = 0
            pbGlobal.Maximum = 100
            pbGlobal.Visible = False

            cmdInterrompe = New Button
            cmdInterrompe.Name = "cmdInterrompe"
            cmdInterrompe.Text = "Interromper"
            cmdInterrompe.Size = New Size(100, 25)
            cmdInterrompe.Location = New Point(288, 112)

            Me.Controls.Add(lblProcesso)
            Me.Controls.Add(lblTexto)
            Me.Controls.Add(pbProcesso)
            Me.Controls.Add(pbGlobal)
            Me.Controls.Add(cmdInterrompe)
        End Sub

        Private Sub cmdInterrompe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInterrompe.Click
            Interrompido = True
            cmdInterrompe.Enabled = False
        End Sub

        Private Sub frmProgresso_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            ' Only CR_Termina closes the window; a close by the user asks to interrupt.
            If Not PodeFechar AndAlso e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = True
                If cmdInterrompe.Visible Then Interrompido = True
            End If
        End Sub
    End Class

End Namespace
