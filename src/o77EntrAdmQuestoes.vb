Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
''' <summary>
''' Reads and writes one row of CRL_ENTRADM_QUESTAO, keyed by the numeric CodQuestao, with the group
''' name taken from CRL_QUESTAOADM_GRUPO. Retorno uses the same codes as the group class: 0, 1, 2,
''' 15 and 45.
''' </summary>
Friend Class o77EntrAdmQuestoes
	Implements IDisposable
	
	' * Classe : o77EntrAdmQuestoes
	' * Objetivo : Base de dados do sistema de Entrevistas
	' * Alterações
	' * Data : 13/11/1996
	' *************************************************************
	' *************************************************************
	' *************************************************************
	
	'** Propriedades Locais
	Private mvarChaveExiste As Boolean = False
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	Private mvarRetorno As Short 'Recupera resultado após execução
	Private mvarTotalSet As Boolean 'total ou parcial
	Private mvarOrdemSet As Short ' ordem dos registros
	Private mvarTipoBanco As Short = -1 'tipo de Banco de Dados
	'TIPOS DE BANCOS DE DADOS
	'cdbDB2 = CR_DB2
	'cdbSQLServer = CR_SQLServer
	'cdbOracle = CR_Oracle
	
	'** Campos locais de colunas
	Private meqsCodQuestao As Short
	Private meqsTipoQuestao As Short ' Tipo de questão: 1 no máximo 5 alternativas 2 notas(máximo 20)
	Private meqsTexto As String = ""
	Private meqsCodGrupo As String = ""
	Private megrDenominacao As String = ""
	Private meqsTexto1 As String = ""
	
	
	''' <summary>
	''' CodQuestao is a Short, so codes go up to 32767.
	''' </summary>
	Public Property CodQuestao() As Short
		Get
			CodQuestao = meqsCodQuestao
		End Get
		Set(ByVal Value As Short)
			meqsCodQuestao = Value
		End Set
	End Property
	
	Public Property TipoQuestao() As Short
		Get
			TipoQuestao = meqsTipoQuestao
		End Get
		Set(ByVal Value As Short)
			meqsTipoQuestao = Value
		End Set
	End Property
	
	Public Property texto() As String
		Get
			texto = meqsTexto
		End Get
		Set(ByVal Value As String)
			meqsTexto = Value
		End Set
	End Property
	
	Public Property texto1() As String
		Get
			texto1 = meqsTexto1
		End Get
		Set(ByVal Value As String)
			meqsTexto1 = Value
		End Set
	End Property
	
	Public Property CodGrupo() As String
		Get
			CodGrupo = meqsCodGrupo
		End Get
		Set(ByVal Value As String)
			meqsCodGrupo = Value
		End Set
	End Property
	
	''' <summary>
	''' Filled only by MontaSet and LeProximo from the joined group row. It has no setter, and Salva
	''' never writes it.
	''' </summary>
	Public ReadOnly Property DenomGrupo() As String
		Get
			DenomGrupo = megrDenominacao
		End Get
		
	End Property
	
	'VARIAVEIS A SEREM INICIALIZADAS NA MONTAGEM DESTA CLASSE
	'****Database/Conexão Global
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning BD switches back to the full set, so TotalSet = False must come after BD
			' to read one question.
			mvarTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property
	
	'*****CLASSE CLIENT SERVER
	Public Sub MontaSet()
		Dim sSQL As String
		
		'inicializando
		sSQL = ""
		If mvarCn Is Nothing Then
			MsgBox6("oEDQuestoes:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo TrataErro
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		sSQL = "SELECT CRL_ENTRADM_QUESTAO.*, egrDenominacao "
		sSQL = sSQL & " FROM CRL_ENTRADM_QUESTAO,CRL_QUESTAOADM_GRUPO"
		' The join in WHERE leaves out questions whose group code has no row in the group table.
		' These table names carry no schema prefix.
		sSQL = sSQL & " WHERE eqsCodGrupo=egrCodGrupo"
		If Not mvarTotalSet Then
			' The key is numeric and goes in without quotes.
			sSQL = sSQL & " AND eqsCodQuestao = " & CStr(meqsCodQuestao)
		Else
			' OrdemSet 0 orders by group then code; any other value orders by group then text. It
			' has no effect when TotalSet is False.
			If mvarOrdemSet = 0 Then
				sSQL = sSQL & " ORDER BY eqsCodGrupo,eqsCodQuestao ASC"
			Else
				sSQL = sSQL & " ORDER BY eqsCodGrupo,eqsTexto ASC"
			End If
		End If
		mvarDset = mvarCn.Execute(sSQL, , 0)
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	' **** FUNCAO ESPECIAL
	Public Function ProximoRegistro() As Short
		Dim sSQL As String
		Dim rdoRes As ADODB.Recordset
		
		'inicializando
		sSQL = ""
		' Returns 0 here, which is distinct from the -1 returned by the error path.
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		On Error GoTo TrataErro
		
		' The next free code is the highest existing one plus one, e.g. 41 gives 42. An empty
		' table or a null maximum gives 1.
		sSQL = "SELECT Max(eqsCodQuestao) as M "
		sSQL = sSQL & " FROM CRL_ENTRADM_QUESTAO"
		rdoRes = mvarCn.Execute(sSQL, , 0)
		If rdoRes.EOF Then
			ProximoRegistro = 1
		ElseIf IsDbNull(rdoRes.Fields("M").Value) Then 
			ProximoRegistro = 1
		Else
			' Above 32766 the sum does not fit a Short, so the error path runs and -1 is returned.
			ProximoRegistro = rdoRes.Fields("M").Value + 1
		End If
		
TrataSaida: 
		If Not rdoRes Is Nothing Then
			rdoRes.Close()
		End If
		rdoRes = Nothing
		Exit Function
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
		ProximoRegistro = -1
		Resume TrataSaida
		
	End Function
	
	
	'*****CLASSE CLIENT SERVER
	Public Function BuscaChave() As Boolean
		Dim sSQL As String
		Dim rdoRes As ADODB.Recordset
		
		'inicializando
		sSQL = ""
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		On Error GoTo TrataErro
		
		sSQL = "SELECT * FROM CRL_ENTRADM_QUESTAO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " eqsCodQuestao = " & CStr(meqsCodQuestao)
		rdoRes = mvarCn.Execute(sSQL, , 0)
		If rdoRes.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		' Salva refuses to run until this flag is set. It stays set afterwards, so call BuscaChave
		' again whenever CodQuestao changes.
		mvarBuscaChave = True
		
TrataSaida: 
		If Not rdoRes Is Nothing Then
			rdoRes.Close()
		End If
		rdoRes = Nothing
		Exit Function
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume TrataSaida
		
	End Function
	
	'*****CLASSE CLIENT SERVER
	Public Sub Salva(ByVal pModo As Short)
		'pModo 1=insert 2=rewrite
		Dim sSQL As String
		Dim Insere As Short
		
		'***********verificando se exite registro
		sSQL = ""
		If Not mvarBuscaChave Then
			MsgBox6("oEDQuestoes:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If
		'****obtendo o modo de operação (Insert/Update)
		On Error GoTo TrataErro
		' pModo 1 inserts only a new key; any other value rewrites only an existing one.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				Insere = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				Insere = 0
			End If
		End If
		'****Origem dos dados:DLookup, não aceita
		'****dados excedentes:como descarta, aceita
		If Insere = 1 Then
			sSQL = "INSERT INTO CRL_ENTRADM_QUESTAO("
			sSQL = sSQL & "eqsCodQuestao,"
			sSQL = sSQL & "eqsTipoQuestao,"
			sSQL = sSQL & "eqsTexto,"
			sSQL = sSQL & "eqsCodGrupo,eqsTexto1)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & CStr(meqsCodQuestao) & ","
			sSQL = sSQL & CStr(meqsTipoQuestao) & ","
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto) & "',"
			' The group code is stored as given and is not checked against the group table here.
			sSQL = sSQL & "'" & Replace(meqsCodGrupo, "'", "''") & "',"
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto1) & "')"
		Else
			'***
			sSQL = "UPDATE CRL_ENTRADM_QUESTAO SET "
			' The update rewrites every column except the key.
			sSQL = sSQL & "eqsTipoQuestao=" & CStr(meqsTipoQuestao) & ","
			sSQL = sSQL & "eqsTexto ='" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto) & "',"
			sSQL = sSQL & "eqsCodGrupo='" & Replace(meqsCodGrupo, "'", "''") & "',"
			sSQL = sSQL & "eqsTexto1 ='" & CR77Lib.oLib.CR_fCheckTexto(meqsTexto1) & "'"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " eqsCodQuestao = " & CStr(meqsCodQuestao)
		End If 'criacao
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		
TrataSaida: 
		Exit Sub
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume TrataSaida
	End Sub
	
	
	'************************************************************
	' * sMoveDados() - Função privada da classe
	' * Move todas as colunas do recordset para as variáveis locais.
	' * Retorno : void
	'************************************************************
	Private Sub sMoveDados()
		
		'sMoveDados - inicializando
		'on error resume next, não usar
		'on error goto statement_label, não usar
		On Error GoTo TrataErro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		'****verifica EOF e BOF
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		'********tratando das possibilidades de campos nulos
		'****tratando nulos por default
		'Não está feito, pois não sei os valores de defautl
		'de todos os campos ao serem criados no catalog (QueryAnalyser).
		'a partir da versão 7.x do DDB,
		'quando a estrutura do catalogo for alterada,
		'merece ser verificada esta parte.
		'**********************
		'****primeira coluna
		If IsDbNull(mvarDset.Fields("eqsCodQuestao").Value) Then
			' Null numeric columns become 0 and null text columns become an empty string.
			meqsCodQuestao = 0
		Else
			meqsCodQuestao = mvarDset.Fields("eqsCodQuestao").Value
		End If
		If IsDbNull(mvarDset.Fields("eqsTipoQuestao").Value) Then
			meqsTipoQuestao = 0
		Else
			meqsTipoQuestao = mvarDset.Fields("eqsTipoQuestao").Value
		End If
		If IsDbNull(mvarDset.Fields("eqsTexto").Value) Then
			meqsTexto = ""
		Else
			meqsTexto = mvarDset.Fields("eqsTexto").Value
		End If
		If IsDbNull(mvarDset.Fields("eqsTexto1").Value) Then
			meqsTexto1 = ""
		Else
			meqsTexto1 = mvarDset.Fields("eqsTexto1").Value
		End If
		' egrDenominacao exists only because MontaSet selects it through the join. Any other query
		' feeding mvarDset must include it, or this read raises an error and Retorno becomes 2.
		meqsCodGrupo = "" & mvarDset.Fields("eqsCodGrupo").Value
		megrDenominacao = "" & mvarDset.Fields("egrDenominacao").Value
		
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
	End Sub
	'*****CLASSE CLIENT SERVER
	Public Sub Exclui()
		Dim sSQL As String
		
		'inicializando
		sSQL = ""
		On Error GoTo TrataErro
		sSQL = "DELETE FROM CRL_ENTRADM_QUESTAO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " eqsCodQuestao = " & CStr(meqsCodQuestao)
		' Retorno is 0 even when no row had this code.
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		Exit Sub
		
TrataErro: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	'*****CLASSE CLIENT SERVER
	Public Sub LeProximo()
		' Ao iniciar um classe client server este procedimento deverá ser copiado
		On Error Resume Next
		
		' Errors are ignored here, so a failed move shows only as Retorno 1 or through sMoveDados.
		' Call after MontaSet returned 0.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
	End Sub

    '************************************************************
    'rotina Initialize da classe
    Private Sub Class_Initialize_VB6()
        ' Ao iniciar um classe client server este procedimento deverá ser copiado
    End Sub

    'RESPONSAVEL PELA LIBERACAO DE ESPACO DE MEMORIA
    'ASSIM QUE ESTA CLASSE E FINALIZADA.
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        'SEMPRE deve ser copiado na CLASSE CLIENT SERVER
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        Class_Initialize_VB6()
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Dispose has already closed the set, so the finalizer is skipped.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
