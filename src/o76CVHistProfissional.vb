' Maps rows of the table CST_CRL_HIST_PROFISSIONAL, joined to AREA for a description, onto
' properties, and reads, inserts, updates and deletes them. Callers set BDConexao and BDClasse and
' the key properties (CodPessoa, NroSequencial). MontaSet then loads the first matching row
' through sMoveDados, and LeProximo steps through the rest of the same recordset. Before Salva,
' BuscaChave must run, because Salva picks INSERT or UPDATE from the existence flag it records.
' Every statement carries %, $[ ] or @ markers and goes through CR_Traduz before execution;
' Retorno reports 0 for success, 1 for no row and 2 for an error.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class o76CVHistProfissional
	Implements IDisposable
	
	
	' Object: o76CVHistProfissional
	'
	' This class implements the table 'CST_CRL_HIST_PROFISSIONAL'
	
	Private mChaveExiste As Boolean = False ' This var is set to True by BuscaChave when
	' the record informed by chave fields is found
	'-#-#-# PROPERTY_TEMPLATE
	Private mBuscaChave As Boolean = False
	
	
	''' <summary>
	''' The connection is supplied by the caller and is never opened or closed by this class.
	''' </summary>
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Result set shared by MontaSet, which fills it, LeProximo and sMoveDados, which read the
	''' current row, and Class_Terminate_VB6, which closes it.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Outcome of the last MontaSet, LeProximo, Salva or Exclui: 0 success, 1 no row (EOF), 2
	''' error. BuscaChave and BuscaProxRegistro leave it untouched.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet returns every row of the person instead of the single row identified by
	''' NroSequencial.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	'Globals end
	
	Private mTipoBanco As Short = - 1
	'-#-#-# MEMBERS_TEMPLATE
	Private mCodPessoa As Integer
	Private mNroSequencial As Short
	Private mCodArea As String = ""
	Private mNomeEmpresa As String = ""
	Private mNomeCargo As String = ""
	Private mCidade As String = ""
	Private mEstado As String = ""
	Private mPais As String = ""
	''' <summary>
	''' Dates are held as text, and Salva writes NULL for any value IsDate6 rejects. Until a row is
	''' loaded or the property is set, this holds Nothing rather than "".
	''' </summary>
	Private mDataAdmissao As String
	Private mDataSaida As String
	Private mCodMotivoSaida As String = ""
	Private mObservacao As String = ""
	''' <summary>
	''' Filled only from the joined AREA column cadDenominacao, so it has a value only after
	''' MontaSet or LeProximo.
	''' </summary>
	Private mDenominacao As String = ""
	
	Private mStatus As Short
	Private mObservacao1 As String = ""
	Private mObservacao2 As String = ""
	Private mObservacao3 As String = ""
	Private mObservacao4 As String = ""
	Private mObservacao5 As String = ""
	
	'Variaveis de Banco de dados
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'''''''''''' memberos (colunas) da tabela CST_CRL_HIST_PROFISSIONAL
	'+++Sub CR_AddMember
	'-#-#-# PROPERTY_TEMPLATE
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	'Property CodPessoa (private member: mCodPessoa As Integer)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property NroSequencial() As Short
		Get
			NroSequencial = mNroSequencial
		End Get
		Set(ByVal Value As Short)
			mNroSequencial = Value
		End Set
	End Property
	'Property NroSequencial (private member: mNroSequencial As Short)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property CodArea() As String
		Get
			CodArea = mCodArea
		End Get
		Set(ByVal Value As String)
			mCodArea = Value
		End Set
	End Property
	'Property CodArea (private member: mCodArea As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property NomeEmpresa() As String
		Get
			NomeEmpresa = mNomeEmpresa
		End Get
		Set(ByVal Value As String)
			mNomeEmpresa = Value
		End Set
	End Property
	'Property NomeEmpresa (private member: mNomeEmpresa As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property NomeCargo() As String
		Get
			NomeCargo = mNomeCargo
		End Get
		Set(ByVal Value As String)
			mNomeCargo = Value
		End Set
	End Property
	'Property NomeCargo (private member: mNomeCargo As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Cidade() As String
		Get
			Cidade = mCidade
		End Get
		Set(ByVal Value As String)
			mCidade = Value
		End Set
	End Property
	'Property Cidade (private member: mCidade As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Estado() As String
		Get
			Estado = mEstado
		End Get
		Set(ByVal Value As String)
			mEstado = Value
		End Set
	End Property
	'Property Estado (private member: mEstado As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Pais() As String
		Get
			Pais = mPais
		End Get
		Set(ByVal Value As String)
			mPais = Value
		End Set
	End Property
	'Property Pais (private member: mPais As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property DataAdmissao() As String
		Get
			DataAdmissao = mDataAdmissao
		End Get
		Set(ByVal Value As String)
			mDataAdmissao = Value
		End Set
	End Property
	'Property DataAdmissao (private member: mDataAdmissao As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property DataSaida() As String
		Get
			DataSaida = mDataSaida
		End Get
		Set(ByVal Value As String)
			mDataSaida = Value
		End Set
	End Property
	'Property DataSaida (private member: mDataSaida As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property CodMotivoSaida() As String
		Get
			CodMotivoSaida = mCodMotivoSaida
		End Get
		Set(ByVal Value As String)
			mCodMotivoSaida = Value
		End Set
	End Property
	'Property CodMotivoSaida (private member: mCodMotivoSaida As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Observacao() As String
		Get
			Observacao = mObservacao
		End Get
		Set(ByVal Value As String)
			mObservacao = Value
		End Set
	End Property
	'Property Observacao (private member: mObservacao As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Observacao1() As String
		Get
			Observacao1 = mObservacao1
		End Get
		Set(ByVal Value As String)
			mObservacao1 = Value
		End Set
	End Property
	'Property Observacao1 (private member: mObservacao1 As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Observacao2() As String
		Get
			Observacao2 = mObservacao2
		End Get
		Set(ByVal Value As String)
			mObservacao2 = Value
		End Set
	End Property
	'Property Observacao2 (private member: mObservacao2 As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Observacao3() As String
		Get
			Observacao3 = mObservacao3
		End Get
		Set(ByVal Value As String)
			mObservacao3 = Value
		End Set
	End Property
	'Property Observacao3 (private member: mObservacao3 As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Observacao4() As String
		Get
			Observacao4 = mObservacao4
		End Get
		Set(ByVal Value As String)
			mObservacao4 = Value
		End Set
	End Property
	'Property Observacao4 (private member: mObservacao4 As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Observacao5() As String
		Get
			Observacao5 = mObservacao5
		End Get
		Set(ByVal Value As String)
			mObservacao5 = Value
		End Set
	End Property
	'Property Observacao5 (private member: mObservacao5 As String)
	'-#-#-# PROPERTY_TEMPLATE
	Public Property Status() As Short
		Get
			Status = mStatus
		End Get
		Set(ByVal Value As Short)
			mStatus = Value
		End Set
	End Property
	'Property Status (private member: mStatus As Short)
	'-#-#-# PROPERTY_TEMPLATE
	Public ReadOnly Property Denominacao() As String
		Get
			' Read-only because the value comes from the AREA join, and Salva never writes it
			' back.
			Denominacao = mDenominacao
		End Get
	End Property
	'-#-#-# PROPERTY_TEMPLATE
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			' Assigning a connection also switches on TotalSet. Callers who want a single row must
			' set TotalSet = False after setting BDConexao, not before.
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	'Property BDConexao (private member: mCnx As ADODB.Connection)
	'-#-#-# PROPERTY_TEMPLATE
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	'Property Retorno (private member: mRetorno As Short)
	'-#-#-# PROPERTY_TEMPLATE
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	'Property TotalSet (private member: mTotalSet As Boolean)
	'-#-#-# PROPERTY_TEMPLATE
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			' A value of -1 means "not set", and MontaSet, BuscaChave and CalcNroRegs refuse to
			' run until it changes.
			mTipoBanco = Value
		End Set
	End Property
	'Property BDClasse (private member: mTipoBanco As Short)
	'-#-#-# PROPERTY_TEMPLATE
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	'Property OrdemSet (private member: mOrdemSet As Short)
	'-#-#-# METHOD_TEMPLATE
	Public Sub MontaSet()
		On Error GoTo MontaSetErro
		'declaracao de variavel
		
		Dim SQL As String
		Dim r As Short
		SQL = ""
		'validacoes
		If (mCnx Is Nothing) Then
			r = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = - 1 Then
			r = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes any earlier result before replacing it, so LeProximo always walks the newest
		' query.
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		' The join is written in the WHERE clause, so it is an inner join: a history row whose
		' CodArea has no match in AREA.cadCodDetAssunto is never returned.
		SQL = "SELECT E.*,A.cadDenominacao FROM CST_CRL_HIST_PROFISSIONAL E,AREA A"
		SQL = SQL & " WHERE E.CodArea=A.cadCodDetAssunto"
		
		SQL = SQL & " AND E.CodPessoa = %" & CStr(mCodPessoa)
		
		' Example: with CodPessoa 7 and TotalSet True, every row of person 7 comes back sorted by
		' NroSequencial (1, 2, 3...). With TotalSet False and NroSequencial 2, only that one row
		' comes back.
		If Not mTotalSet Then
			SQL = SQL & " AND E.NroSequencial = %" & CStr(mNroSequencial)
		Else
			SQL = SQL & " ORDER BY E.NroSequencial ASC"
		End If
		
		Dim RC As CRSql80.CRSql
		RC = CR77Lib.oSQL
		'Translate Sql Statement
		If RC.CR_Traduz(SQL, False) Then
			mDset = mCnx.Execute(RC.CR_SQLGerado)
		Else
			r = CR77Lib.oErr.CR_ExibeErros(1019, RC.CR_MsgErro & vbNewLine & RC.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		RC = Nothing
		' An empty result reports 1 and leaves the properties holding whatever values they had
		' before.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		Else
			' Loads the first row, and sMoveDados sets mRetorno to 0 or 2.
			Call sMoveDados()
			Exit Sub
		End If
		
MontaSetErro: 
		' The message includes the last generated SQL, which helps trace failures raised by
		' Execute.
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet " & CR77Lib.oSQL.CR_SQLGerado, 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	'MontaSet
	'-#-#-# METHOD_TEMPLATE
	Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
		' Returns the next free sequence number for a person: MAX(NroSequencial) + 1. Example:
		' existing rows 1, 2 and 5 give 6, and a person with no rows gives 1. The result is -1
		' when translation fails or when an error occurs before a value is assigned. Neither mCnx
		' nor BDClasse is checked first, so a missing connection ends in the error path.
		On Error GoTo BuscaProxRegistroErro
		' testes
		
		Dim sSql As String
		Dim RC As CRSql80.CRSql
		Dim r As Short
		
		Dim oRs As ADODB.Recordset
		
		sSql = "SELECT MAX(NroSequencial) as M FROM CST_CRL_HIST_PROFISSIONAL"
		
		BuscaProxRegistro = - 1
		
		
		sSql = sSql & " WHERE CodPessoa =%" & CStr(pCodPess)
		
		
		RC = CR77Lib.oSQL
		If RC.CR_Traduz(sSql, False) Then
			oRs = mCnx.Execute(RC.CR_SQLGerado)
		Else
			r = CR77Lib.oErr.CR_ExibeErros(1019, RC.CR_MsgErro & vbNewLine & RC.CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
			Exit Function
		End If
		RC = Nothing
		If oRs.EOF Then
			BuscaProxRegistro = 1
		Else
			' MAX over zero rows returns a single NULL row rather than EOF, so this branch is what
			' turns "no history yet" into 1.
			If IsDbNull(oRs.Fields("M").Value) Then
				BuscaProxRegistro = 1
			Else
				BuscaProxRegistro = oRs.Fields("M").Value + 1
			End If
		End If
BuscaProxRegistroTrata: 
		oRs = Nothing
		Exit Function
BuscaProxRegistroErro: 
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
		Resume BuscaProxRegistroTrata
	End Function
	'BuscaProxRegistro
	'-#-#-# METHOD_TEMPLATE
	Public Function BuscaChave() As Boolean
		' Must run before Salva, because it sets the two flags Salva reads: mBuscaChave (the
		' lookup completed) and mChaveExiste (the key row exists).
		On Error GoTo BuscaChaveErro
		' declaracao de variaveis
		
		Dim lSql As String
		Dim RC As CRSql80.CRSql
		Dim r As Short
		
		Dim oRs As ADODB.Recordset
		
		lSql = ""
		' Clears the flag first, so any validation, translation or runtime failure leaves Salva
		' blocked.
		mBuscaChave = False
		BuscaChave = False
		
		'validacoes
		If (mCnx Is Nothing) Then
			r = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = - 1 Then
			r = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		lSql = "SELECT *"
		
		lSql = lSql & " FROM CST_CRL_HIST_PROFISSIONAL"
		
		lSql = lSql & " WHERE "
		
		lSql = lSql & " CodPessoa = %" & CStr(mCodPessoa)
		lSql = lSql & " AND NroSequencial = %" & CStr(mNroSequencial)
		
		RC = CR77Lib.oSQL
		If RC.CR_Traduz(lSql, False) Then
			oRs = mCnx.Execute(RC.CR_SQLGerado)
		Else
			r = CR77Lib.oErr.CR_ExibeErros(1019, RC.CR_MsgErro & vbNewLine & RC.CR_SQLGerado, 16, "Método: BuscaChave", 0)
			GoTo BuscaChaveTrata
		End If
		RC = Nothing
		' Only existence is recorded; the row's values are not loaded into the properties.
		If oRs.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		mBuscaChave = True
		
		' Overwrites the result above, so the function returns True whenever the query ran,
		' whether or not the row was found. Callers must look at the existence decision through
		' Salva's behaviour, not this return value.
		BuscaChave = True
		
BuscaChaveTrata: 
		oRs = Nothing
		Exit Function
		
BuscaChaveErro: 
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume BuscaChaveTrata
		
		
	End Function
	'BuscaChave
	'-#-#-# METHOD_TEMPLATE
	Public Sub Salva(ByVal pModo As Short)
		' pModo 1 requests an INSERT and any other value an UPDATE. The request must agree with
		' the flag from BuscaChave: a new key with 1 inserts, and an existing key with another
		' value updates. Asking to insert an existing key reports error 15, and asking to update a
		' missing key reports error 45; both set Retorno to 2.
		On Error GoTo SalvaTrataErro
		
		
		'declaracao de variavel
		
		Dim SQL As String
		Dim lModo As Short
		Dim r As Short
		
		
		SQL = ""
		
		' testes
		If Not mBuscaChave Then
			r = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' teste se chave existe
		If Not mChaveExiste Then
			If pModo = 1 Then
				lModo = 1
			Else
				r = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				r = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				lModo = 0
			End If
		End If
		
' Target of the retry in the error handler. lModo is already decided here, so a retry rebuilds the
' same kind of statement.
SalvaMontaSQL: 
		If lModo = 1 Then
			'monta o insert
			SQL = "INSERT INTO CST_CRL_HIST_PROFISSIONAL("
			SQL = SQL & "CodPessoa,"
			SQL = SQL & "NroSequencial,"
			SQL = SQL & "CodArea,"
			SQL = SQL & "NomeEmpresa,"
			SQL = SQL & "NomeCargo,"
			SQL = SQL & "Cidade,"
			SQL = SQL & "Estado,"
			SQL = SQL & "Pais,"
			SQL = SQL & "DataAdmissao,"
			SQL = SQL & "DataSaida,"
			SQL = SQL & "CodMotivoSaida,"
			' The column list order must match the VALUES list built below, one value per column
			' in the same sequence.
			SQL = SQL & "Observacao,Status,Observacao1,Observacao2,Observacao3,Observacao4,Observacao5)"
			SQL = SQL & " VALUES ("
			
			SQL = SQL & "%" & CStr(mCodPessoa) & ","
			
			SQL = SQL & "%" & CStr(mNroSequencial) & ","
			
			SQL = SQL & "$[" & mCodArea & "],"
			
			SQL = SQL & "$[" & mNomeEmpresa & "],"
			
			SQL = SQL & "$[" & mNomeCargo & "],"
			
			SQL = SQL & "$[" & mCidade & "],"
			
			SQL = SQL & "$[" & mEstado & "],"
			
			SQL = SQL & "$[" & mPais & "],"
			
			' On insert, a blank or non-date text becomes NULL. On update, only IsDate6 decides,
			' so blank text reaches the same NULL through that test alone.
			If Trim(mDataAdmissao) = "" Or Not VBLibrary.VB6Methods.IsDate6(mDataAdmissao) Then
				SQL = SQL & "NULL,"
			Else
				SQL = SQL & "@" & mDataAdmissao & ","
			End If
			
			If Trim(mDataSaida) = "" Or Not VBLibrary.VB6Methods.IsDate6(mDataSaida) Then
				SQL = SQL & "NULL,"
			Else
				SQL = SQL & "@" & mDataSaida & ","
			End If
			
			SQL = SQL & "$[" & mCodMotivoSaida & "],"
			
			SQL = SQL & "$[" & mObservacao & "],"
			
			SQL = SQL & "%" & CStr(mStatus) & ","
			
			SQL = SQL & "$[" & mObservacao1 & "],"
			
			SQL = SQL & "$[" & mObservacao2 & "],"
			
			SQL = SQL & "$[" & mObservacao3 & "],"
			
			SQL = SQL & "$[" & mObservacao4 & "],"
			
			SQL = SQL & "$[" & mObservacao5 & "])"
		Else
			' se nao é insert, é update
			'monta o update quando ja existe
			
			SQL = "UPDATE CST_CRL_HIST_PROFISSIONAL SET "
			SQL = SQL & "CodArea =$[" & mCodArea & "],"
			
			SQL = SQL & "NomeEmpresa =$[" & mNomeEmpresa & "],"
			
			SQL = SQL & "NomeCargo =$[" & mNomeCargo & "],"
			
			SQL = SQL & "Cidade =$[" & mCidade & "],"
			
			SQL = SQL & "Estado =$[" & mEstado & "],"
			
			SQL = SQL & "Pais =$[" & mPais & "],"
			
			If Not VBLibrary.VB6Methods.IsDate6(mDataAdmissao) Then
				SQL = SQL & "DataAdmissao = NULL,"
			Else
				SQL = SQL & "DataAdmissao = @" & mDataAdmissao & ","
			End If
			
			If Not VBLibrary.VB6Methods.IsDate6(mDataSaida) Then
				SQL = SQL & "DataSaida = NULL,"
			Else
				SQL = SQL & "DataSaida = @" & mDataSaida & ","
			End If
			
			SQL = SQL & "CodMotivoSaida =$[" & mCodMotivoSaida & "],"
			
			SQL = SQL & "Observacao =$[" & mObservacao & "],"
			
			SQL = SQL & "Status =%" & CStr(mStatus) & ","
			
			SQL = SQL & "Observacao1 =$[" & mObservacao1 & "],"
			
			SQL = SQL & "Observacao2 =$[" & mObservacao2 & "],"
			
			SQL = SQL & "Observacao3 =$[" & mObservacao3 & "],"
			
			SQL = SQL & "Observacao4 =$[" & mObservacao4 & "],"
			
			SQL = SQL & "Observacao5 =$[" & mObservacao5 & "]"
			
			' The UPDATE touches only the row matching both key columns. Changing CodPessoa or
			' NroSequencial through the properties therefore redirects the update rather than
			' renaming a row.
			SQL = SQL & " WHERE "
			SQL = SQL & " CodPessoa = %" & CStr(mCodPessoa)
			SQL = SQL & " AND NroSequencial = %" & CStr(mNroSequencial)
		End If
		
		Dim RC As CRSql80.CRSql
		RC = CR77Lib.oSQL
		'Translate Sql Statement
		If RC.CR_Traduz(SQL, False) Then
			mCnx.Execute(RC.CR_SQLGerado, , - 1)
		Else
			r = CR77Lib.oErr.CR_ExibeErros(1019, RC.CR_MsgErro & vbNewLine & RC.CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		RC = Nothing
		mRetorno = 0
		
SalvaTrataFim: 
		Exit Sub
		
SalvaTrataErro: 
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		' If the error dialog returns 4, the statement is rebuilt and executed again. Any other
		' answer ends the save with Retorno 2.
		If r = 4 Then
			Resume SalvaMontaSQL
		End If
		mRetorno = 2
		Resume SalvaTrataFim
		Resume
		
	End Sub
	'Salva
	
	'-#-#-# METHOD_TEMPLATE
	Public Function CalcNroRegs() As Integer
		On Error GoTo CalcNroRegsErro
		' declaracao de variaveis
		
		Dim SQL As String
		Dim r As Short
		
		
		SQL = ""
		' testes
		If mTipoBanco = - 1 Then
			r = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
			Exit Function
		End If
		
		SQL = "SELECT COUNT(*) AS C "
		
		Dim RC As CRSql80.CRSql
		RC = CR77Lib.oSQL
		'Translate Sql Statement
		If Not RC.CR_Traduz(SQL, False) Then
			r = CR77Lib.oErr.CR_ExibeErros(1019, RC.CR_MsgErro & vbNewLine & RC.CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
			Exit Function
		End If
		RC = Nothing
		
CalcNroRegsTrata: 
		Exit Function
CalcNroRegsErro: 
		' Any runtime error is reported, and the function returns 0.
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
		CalcNroRegs = 0
		Resume CalcNroRegsTrata
	End Function
	
	'Private local methods
	'-#-#-# METHOD_TEMPLATE
	Private Sub sMoveDados()
		On Error GoTo sMoveDadosErro
		
		Dim r As Short
		
		' Both guards report 1 so LeProximo and MontaSet can treat "nothing to read" the same way.
		If (mDset Is Nothing) Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		'populate properties (table members) from the returned recordset
		If IsDbNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		If IsDbNull(mDset.Fields("NroSequencial").Value) Then
			mNroSequencial = 0
		Else
			mNroSequencial = mDset.Fields("NroSequencial").Value
		End If
		If IsDbNull(mDset.Fields("CodArea").Value) Then
			mCodArea = ""
		Else
			mCodArea = mDset.Fields("CodArea").Value
		End If
		If IsDbNull(mDset.Fields("NomeEmpresa").Value) Then
			mNomeEmpresa = ""
		Else
			mNomeEmpresa = mDset.Fields("NomeEmpresa").Value
		End If
		If IsDbNull(mDset.Fields("NomeCargo").Value) Then
			mNomeCargo = ""
		Else
			mNomeCargo = mDset.Fields("NomeCargo").Value
		End If
		If IsDbNull(mDset.Fields("Cidade").Value) Then
			mCidade = ""
		Else
			mCidade = mDset.Fields("Cidade").Value
		End If
		If IsDbNull(mDset.Fields("Estado").Value) Then
			mEstado = ""
		Else
			mEstado = mDset.Fields("Estado").Value
		End If
		If IsDbNull(mDset.Fields("Pais").Value) Then
			mPais = ""
		Else
			mPais = mDset.Fields("Pais").Value
		End If
		If IsDbNull(mDset.Fields("DataAdmissao").Value) Then
			mDataAdmissao = ""
		Else
			' The date value is converted implicitly to text here, so the stored format follows
			' the conversion rules in effect at run time.
			mDataAdmissao = mDset.Fields("DataAdmissao").Value
		End If
		If IsDbNull(mDset.Fields("DataSaida").Value) Then
			mDataSaida = ""
		Else
			mDataSaida = mDset.Fields("DataSaida").Value
		End If
		If IsDbNull(mDset.Fields("CodMotivoSaida").Value) Then
			mCodMotivoSaida = ""
		Else
			mCodMotivoSaida = mDset.Fields("CodMotivoSaida").Value
		End If
		If IsDbNull(mDset.Fields("Observacao").Value) Then
			mObservacao = ""
		Else
			mObservacao = mDset.Fields("Observacao").Value
		End If
		' Concatenates "0" with the field's text before the implicit conversion to Short. A NULL
		' field gives "0", which converts to 0; a value of 3 gives "03", which converts to 3.
		mStatus = 0 & mDset.Fields("Status").Value
		
		' The column cadDenominacao exists only in MontaSet's joined query, so this loader works
		' only on recordsets produced by MontaSet.
		If IsDbNull(mDset.Fields("cadDenominacao").Value) Then
			mDenominacao = ""
		Else
			mDenominacao = mDset.Fields("cadDenominacao").Value
		End If
		If IsDbNull(mDset.Fields("Observacao1").Value) Then
			mObservacao1 = ""
		Else
			mObservacao1 = mDset.Fields("Observacao1").Value
		End If
		If IsDbNull(mDset.Fields("Observacao2").Value) Then
			mObservacao2 = ""
		Else
			mObservacao2 = mDset.Fields("Observacao2").Value
		End If
		If IsDbNull(mDset.Fields("Observacao3").Value) Then
			mObservacao3 = ""
		Else
			mObservacao3 = mDset.Fields("Observacao3").Value
		End If
		If IsDbNull(mDset.Fields("Observacao4").Value) Then
			mObservacao4 = ""
		Else
			mObservacao4 = mDset.Fields("Observacao4").Value
		End If
		If IsDbNull(mDset.Fields("Observacao5").Value) Then
			mObservacao5 = ""
		Else
			mObservacao5 = mDset.Fields("Observacao5").Value
		End If
		' Success is set only after every column has been copied. A failure part-way reports 2 and
		' leaves the earlier fields updated.
		mRetorno = 0
sMoveDadosTrata: 
		Exit Sub
sMoveDadosErro: 
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		Resume sMoveDadosTrata
	End Sub
	' // fim da funcao sMoveDados
	'-#-#-# METHOD_TEMPLATE
	Public Sub Exclui()
		' Deletes the row identified by CodPessoa and NroSequencial. It does not require
		' BuscaChave. A missing connection raises a runtime error, which ends with Retorno 2.
		' Deleting a key that does not exist still reports 0.
		On Error GoTo ExcluiErro
		' declaracao de variaveis
		
		Dim Sql As String
		Dim r As Short
		
		
		Sql = "DELETE FROM CST_CRL_HIST_PROFISSIONAL"
		Sql = Sql & " WHERE "
		
		Sql = Sql & " CodPessoa = %" & CStr(mCodPessoa)
		Sql = Sql & " AND NroSequencial = %" & CStr(mNroSequencial)
		
		Dim RC As CRSql80.CRSql
		RC = CR77Lib.oSQL
		'Translate Sql Statement
		If RC.CR_Traduz(Sql, False) Then
			mCnx.Execute(RC.CR_SQLGerado, , - 1)
		Else
			r = CR77Lib.oErr.CR_ExibeErros(1019, RC.CR_MsgErro & vbNewLine & RC.CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		RC = Nothing
		
		' Return ok
		mRetorno = 0
		
ExcluiTrata: 
		Exit Sub
ExcluiErro: 
		r = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		Resume ExcluiTrata
	End Sub
	
	'-#-#-# METHOD_TEMPLATE
	Public Sub LeProximo()
		' Runtime errors here are ignored rather than reported. Retorno then reflects only the EOF
		' checks or the result of sMoveDados. A typical loop calls MontaSet, then LeProximo while
		' Retorno = 0.
		On Error Resume Next
		If (mDset Is Nothing) Then
			mRetorno = 1
			Exit Sub
		End If
		' Advances past the row already loaded by MontaSet or the previous LeProximo call; at EOF
		' it reports 1 and leaves the properties unchanged.
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		Call sMoveDados()
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	' metodo construtor
	Private Sub Class_Terminate_VB6()
		' Only the recordset is released here. The caller-supplied connection is left open.
		On Error Resume Next
		
		'-#-#-# DESTRCTOR_TEMPLATE
		If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		mDset = Nothing
		
	End Sub
	' metodo destruidor
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		' SuppressFinalize is called after cleanup; the class declares no finalizer, so the
		' recordset is closed only when Dispose is called.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		' The disposing flag is not consulted, so cleanup is the same however Dispose is reached.
		Class_Terminate_VB6()
	End Sub
End Class
