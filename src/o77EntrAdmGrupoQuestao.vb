Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
''' <summary>
''' Reads and writes one row of CRL_QUESTAOADM_GRUPO at a time, keyed by CodGrupo. Retorno after
''' each call: 0 done, 1 no row or end of set, 2 error, 15 insert refused because the key exists, 45
''' rewrite refused because the key is absent.
''' </summary>
Friend Class o77EntrAdmGrupoQuestao
	Implements IDisposable
	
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
	Private mvarBDEsquema As String = ""
	
	'** Campos locais de colunas
	Private megrCodGrupo As String = ""
	Private megrDenominacao As String = ""
	
	
	Public Property CodGrupo() As String
		Get
			CodGrupo = megrCodGrupo
		End Get
		Set(ByVal Value As String)
			megrCodGrupo = Value
		End Set
	End Property
	
	
	Public Property Denominacao() As String
		Get
			Denominacao = megrDenominacao
		End Get
		Set(ByVal Value As String)
			megrDenominacao = Value
		End Set
	End Property
	
	'VARIAVEIS A SEREM INICIALIZADAS NA MONTAGEM DESTA CLASSE
	'****Database/Conexão Global
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning BD switches back to the full set, so TotalSet = False must be set after
			' BD, not before, to read a single group.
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
			MsgBox6("oEDGrupoQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		On Error GoTo TrataErro
		' Any earlier result set is closed first, so each call leaves only one open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		' The schema prefix is joined as it stands and must carry its own separator, e.g. "RH."
		' gives RH.CRL_QUESTAOADM_GRUPO.
		sSQL = "SELECT * FROM " & mvarBDEsquema & "CRL_QUESTAOADM_GRUPO"
		If Not mvarTotalSet Then
			' Single quotes are doubled, so a code O'X is sent as 'O''X'.
			sSQL = sSQL & " WHERE " & "egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
		Else
			sSQL = sSQL & " ORDER BY egrCodGrupo ASC"
		End If
		mvarDset = mvarCn.Execute(sSQL, , 0)
		' On an empty result the property values from before the call are left unchanged.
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
	
	
	'*****CLASSE CLIENT SERVER
	Public Function BuscaChave() As Boolean
		Dim sSQL As String
		Dim rdoRes As ADODB.Recordset
		
		'inicializando
		sSQL = ""
		' Exits without setting the lookup flag, so a following Salva stops with Retorno 2.
		If mvarTipoBanco = -1 Then
			MsgBox6("oEDGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
		On Error GoTo TrataErro
		
		sSQL = "SELECT * FROM " & mvarBDEsquema & "CRL_QUESTAOADM_GRUPO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
		rdoRes = mvarCn.Execute(sSQL, , 0)
		If rdoRes.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		' Salva refuses to run until this flag is set. It stays set afterwards, so call BuscaChave
		' again whenever CodGrupo changes, or Salva acts on the earlier lookup.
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
			MsgBox6("oEDGrupoQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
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
			sSQL = "INSERT INTO " & mvarBDEsquema & "CRL_QUESTAOADM_GRUPO("
			sSQL = sSQL & "egrCodGrupo,"
			sSQL = sSQL & "egrDenominacao)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "'" & Replace(megrCodGrupo, "'", "''") & "',"
			' The text column goes through CR_fCheckTexto instead of the quote doubling used for
			' the key.
			sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(megrDenominacao) & "')"
		Else
			'***
			sSQL = "UPDATE " & mvarBDEsquema & "CRL_QUESTAOADM_GRUPO SET "
			sSQL = sSQL & "egrDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(megrDenominacao) & "'"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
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
		If IsDbNull(mvarDset.Fields("egrCodGrupo").Value) Then
			' A null column is read as an empty string.
			megrCodGrupo = ""
		Else
			megrCodGrupo = mvarDset.Fields("egrCodGrupo").Value
		End If
		If IsDbNull(mvarDset.Fields("egrDenominacao").Value) Then
			megrDenominacao = ""
		Else
			megrDenominacao = mvarDset.Fields("egrDenominacao").Value
		End If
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
		sSQL = "DELETE FROM " & mvarBDEsquema & "CRL_QUESTAOADM_GRUPO"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " egrCodGrupo ='" & Replace(megrCodGrupo, "'", "''") & "'"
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
