Option Strict Off
Option Explicit On

''' <summary>
''' Reads and writes rows of the CRL_HISTORICO_PESSOA_PERFIL table through an ADODB connection
''' supplied by the caller, holding one row at a time in its properties. Each statement is built as
''' text with markers, passed to CR77Lib.oSQL.CR_Traduz, and the generated SQL is run on the
''' connection. Errors are reported through CR77Lib.oErr.CR_ExibeErros and leave Retorno at 2.
''' MontaSet loads the first matching row into the properties, and LeProximo steps through the rest,
''' both through sMoveDados. Salva needs a prior BuscaChave on the same key, whose result decides
''' whether an insert or an update is allowed, and BDConexao and BDClasse must be set before
''' MontaSet or BuscaChave.
''' </summary>
Class o76CVPerfilHist
	Implements IDisposable
	
	
	
	'% TRATAMENTO DE ERROS DA CLASSE ******************************************
	Private Const ctObj As String = "o76CVPefilHist"
	'**************************************************************************
	
	'% VARIAVEIS INTERNAS DA CLASSE *******************************************
	Private mChaveExiste As Boolean
	''' <summary>
	''' Set to True only when BuscaChave finishes its query without error, with mChaveExiste (above)
	''' holding whether the row was found; Salva refuses to run until this flag is True.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Result code read through Retorno: 0 means success, 1 means no row (empty result or end of
	''' set), 2 means an error was reported.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet filters by person, group and factor only and returns an ordered set of
	''' rows; when False, it matches all six key columns.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in New, and MontaSet and BuscaChave reject that value, so BDClasse must be set
	''' before either is called.
	''' </summary>
	Private mTipoBanco As Short
	'**************************************************************************
	
	'% VARIAVEIS DAS PROPRIEDADES DA CLASSE ***********************************
	Private mCodPessoa As Integer
	'**************************************************************************
	
	'% VARIAVEIS DAS PROPRIEDADES RELACIONADAS ********************************
	Private mCodGrupoFator As String
	''' <summary>
	''' Together with CodPessoa and CodGrupoFator, this field and the next three form the six-column
	''' match used by BuscaChave, Exclui, the update in Salva and the single-row form of MontaSet.
	''' </summary>
	Private mCodFator As String
	Private mOrdemGrau As Short
	Private mDataRegistro As String
	Private mHoraRegistro As String
	''' <summary>
	''' The four observations, CodUsuario and CodAvaliador are the only columns an update in Salva
	''' changes; the key columns are used only to find the row.
	''' </summary>
	Private mObservacao1 As String
	Private mObservacao2 As String
	Private mObservacao3 As String
	Private mObservacao4 As String
	Private mCodUsuario As String
	Private mCodAvaliador As String
	'**************************************************************************
	
	'% CodPessoa (R/W): Codigo da pessoa
	Public Property CodPessoa() As Integer
		Get
			
			CodPessoa = mCodPessoa
			
		End Get
		Set(ByVal Value As Integer)
			
			mCodPessoa = Value
			
		End Set
	End Property
	
	'% CodGrupoFator (R/W): Codigo do grupo de fator
	Public Property CodGrupoFator() As String
		Get
			
			CodGrupoFator = mCodGrupoFator
			
		End Get
		Set(ByVal Value As String)
			
			mCodGrupoFator = Value
			
		End Set
	End Property
	
	'% CodFator (R/W): Codigo do fator
	Public Property CodFator() As String
		Get
			
			CodFator = mCodFator
			
		End Get
		Set(ByVal Value As String)
			
			mCodFator = Value
			
		End Set
	End Property
	
	'% OrdemGrau (R/W): Ordem do grau
	Public Property OrdemGrau() As Short
		Get
			
			OrdemGrau = mOrdemGrau
			
		End Get
		Set(ByVal Value As Short)
			
			mOrdemGrau = Value
			
		End Set
	End Property
	
	'% DataRegistro (R/W): Data do registro
	Public Property DataRegistro() As String
		Get
			
			DataRegistro = mDataRegistro
			
		End Get
		Set(ByVal Value As String)
			
			mDataRegistro = Value
			
		End Set
	End Property
	
	'% HoraRegistro (R/W): Hora do registro
	Public Property HoraRegistro() As String
		Get
			
			HoraRegistro = mHoraRegistro
			
		End Get
		Set(ByVal Value As String)
			
			mHoraRegistro = Value
			
		End Set
	End Property
	
	'% Observacao1 (R/W): Observação 1
	Public Property Observacao1() As String
		Get
			
			Observacao1 = mObservacao1
			
		End Get
		Set(ByVal Value As String)
			
			mObservacao1 = Value
			
		End Set
	End Property
	
	'% Observacao2 (R/W): Observação 2
	Public Property Observacao2() As String
		Get
			
			Observacao2 = mObservacao2
			
		End Get
		Set(ByVal Value As String)
			
			mObservacao2 = Value
			
		End Set
	End Property
	
	'% Observacao3 (R/W): Observação 3
	Public Property Observacao3() As String
		Get
			
			Observacao3 = mObservacao3
			
		End Get
		Set(ByVal Value As String)
			
			mObservacao3 = Value
			
		End Set
	End Property
	
	'% Observacao4 (R/W): Observação 4
	Public Property Observacao4() As String
		Get
			
			Observacao4 = mObservacao4
			
		End Get
		Set(ByVal Value As String)
			
			mObservacao4 = Value
			
		End Set
	End Property
	
	'% CodUsuario (R/W): Código Usuario
	Public Property CodUsuario() As String
		Get
			
			CodUsuario = mCodUsuario
			
		End Get
		Set(ByVal Value As String)
			
			mCodUsuario = Value
			
		End Set
	End Property
	
	'% CodAvaliador (R/W): Código avaliador
	Public Property CodAvaliador() As String
		Get
			
			CodAvaliador = mCodAvaliador
			
		End Get
		Set(ByVal Value As String)
			
			mCodAvaliador = Value
			
		End Set
	End Property
	
	'% BDConexao (R/W): Conexão com banco de dados
	Public Property BDConexao() As ADODB.Connection
		Get
			
			BDConexao = mCnx
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			' The setter also sets mTotalSet to True, so after assigning a connection TotalSet
			' must be set to False again if MontaSet should look up a single row.
			mCnx = New ADODB.Connection
			
			mCnx = Value
			mTotalSet = True
			
		End Set
	End Property
	
	'% Retorno (R): Código de retorno
	Public ReadOnly Property Retorno() As Short
		Get
			
			Retorno = mRetorno
			
		End Get
	End Property
	
	'% TotalSet (W): Indica se monta record set completo ou parcial
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			
			mTotalSet = Value
			
		End Set
	End Property
	
	'% BDClasse (W): Tipo de rdbms
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			
			mTipoBanco = Value
			
		End Set
	End Property
	
	'% OrdemSet (W): Ordem record set
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			
			mOrdemSet = Value
			
		End Set
	End Property
	
	'% MontaSet: Monta record set com base na chave primaria
	Public Sub MontaSet()
		
		Dim sSQLB As String
		
		On Error GoTo Erro_MontaSet
		
		sSQLB = ""
		
		If mCnx Is Nothing Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		If mTipoBanco = -1 Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		' Any set left open by an earlier MontaSet is closed first, so a cursor is never left
		' hanging after a new query replaces it.
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQLB = "SELECT * FROM CRL_HISTORICO_PESSOA_PERFIL"
		sSQLB = sSQLB & " WHERE "
		' Markers go in front of the values: % before numbers, $[ ] around text and @ before the
		' date, and CR_Traduz turns this text into the SQL that is actually run.
		sSQLB = sSQLB & " CodPessoa = %" & mCodPessoa
		sSQLB = sSQLB & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSQLB = sSQLB & " AND CodFator =$[" & mCodFator & "]"
		If Not mTotalSet Then
			sSQLB = sSQLB & " AND OrdemGrau = %" & CStr(mOrdemGrau)
			sSQLB = sSQLB & " AND DataRegistro = @" & mDataRegistro
			sSQLB = sSQLB & " AND HoraRegistro =$[" & mHoraRegistro & "]"
		Else 
			' Newest entries come first: for example, rows dated the 10th at 09:00 and the 12th at
			' 08:00 come out with the 12th first, and rows with the same date and time come out in
			' rising OrdemGrau.
			sSQLB = sSQLB & " ORDER BY DataRegistro DESC, HoraRegistro DESC, OrdemGrau ASC"
		End If
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		' With no match, Retorno is 1 and the properties keep whatever values they had before the
		' call.
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		' Copies the first row into the properties; further rows are read by calling LeProximo
		' until Retorno becomes 1.
		Call sMoveDados()
		
		Exit Sub
		
Erro_MontaSet: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
		
	End Sub
	
	'% BuscaChave: Retorna verdadeiro se a chave primaria existir na tabela
	' informada
	Public Function BuscaChave() As Boolean
		
		Dim rs As ADODB.Recordset
		Dim sSQLB As String
		
		On Error GoTo Erro_BuscaChave
		
		' Both flags are cleared first, so a failure at any step leaves Salva blocked until
		' BuscaChave succeeds.
		mBuscaChave = False
		BuscaChave = False
		sSQLB = ""
		
		If mCnx Is Nothing Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
			
		End If
		
		If mTipoBanco = -1 Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
			
		End If
		
		sSQLB = "SELECT * FROM CRL_HISTORICO_PESSOA_PERFIL"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " CodPessoa = %" & mCodPessoa
		sSQLB = sSQLB & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSQLB = sSQLB & " AND CodFator =$[" & mCodFator & "]"
		sSQLB = sSQLB & " AND OrdemGrau = %" & CStr(mOrdemGrau)
		sSQLB = sSQLB & " AND DataRegistro = @" & mDataRegistro
		sSQLB = sSQLB & " AND HoraRegistro =$[" & mHoraRegistro & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Exit_Line
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		' Only whether a row exists matters; its columns are not copied into the properties.
		If rs.EOF Then
			
			mChaveExiste = False
			BuscaChave = False
			
		Else
			
			mChaveExiste = True
			BuscaChave = True
			
		End If
		
		mBuscaChave = True
		
' Reached on success, on a translation failure and through Resume after an error, so the local
' recordset is closed on every path.
Exit_Line: 
		
		If Not rs Is Nothing Then
			If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
		End If
		rs = Nothing
		
		Exit Function
		
Erro_BuscaChave: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Exit_Line
		
	End Function
	
	'% Salva: Alteração/Inclusão
	Public Sub Salva(ByVal pModo As Short)
		
		Dim sSQL As String
		Dim iModo As Short
		
		On Error GoTo Erro_Salva
		
		sSQL = ""
		
		If Not mBuscaChave Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		' pModo 1 asks for an insert and any other value asks for an update; an insert needs the
		' key to be absent and an update needs it to exist, otherwise the call stops with Retorno
		' 2.
		If Not mChaveExiste Then
			
			If pModo <> 1 Then
				
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
				
			Else
				
				iModo = 1
				
			End If
			
		Else
			
			If pModo = 1 Then
				
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
				
			Else
				
				iModo = 0
				
			End If
			
		End If
		
' Also the point Erro_Salva resumes at, where the command is rebuilt from the current property
' values and run again.
Monta_Comando: 
		
		If iModo = 1 Then
			
			sSQL = "INSERT INTO CRL_HISTORICO_PESSOA_PERFIL("
			sSQL = sSQL & "CodPessoa,"
			sSQL = sSQL & "CodGrupoFator,"
			sSQL = sSQL & "CodFator,"
			sSQL = sSQL & "OrdemGrau,"
			sSQL = sSQL & "DataRegistro,"
			sSQL = sSQL & "HoraRegistro,"
			sSQL = sSQL & "Observacao1,"
			sSQL = sSQL & "Observacao2,"
			sSQL = sSQL & "Observacao3,"
			sSQL = sSQL & "Observacao4,"
			sSQL = sSQL & "CodUsuario,CodAvaliador)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "%" & mCodPessoa & ","
			sSQL = sSQL & "$[" & mCodGrupoFator & "],"
			sSQL = sSQL & "$[" & mCodFator & "],"
			sSQL = sSQL & "%" & CStr(mOrdemGrau) & ","
			' A blank or all-space date is written as NULL instead of being passed after the @
			' marker.
			If Trim(mDataRegistro) = "" Then
				sSQL = sSQL & "NULL,"
			Else
				sSQL = sSQL & "@" & mDataRegistro & ","
			End If
			sSQL = sSQL & "$[" & mHoraRegistro & "],"
			sSQL = sSQL & "$[" & mObservacao1 & "],"
			sSQL = sSQL & "$[" & mObservacao2 & "],"
			sSQL = sSQL & "$[" & mObservacao3 & "],"
			sSQL = sSQL & "$[" & mObservacao4 & "],"
			sSQL = sSQL & "$[" & mCodUsuario & "],"
			sSQL = sSQL & "$[" & mCodAvaliador & "])"
		Else
			
			sSQL = "UPDATE CRL_HISTORICO_PESSOA_PERFIL SET "
			sSQL = sSQL & "Observacao1 =$[" & mObservacao1 & "],"
			sSQL = sSQL & "Observacao2 =$[" & mObservacao2 & "],"
			sSQL = sSQL & "Observacao3 =$[" & mObservacao3 & "],"
			sSQL = sSQL & "Observacao4 =$[" & mObservacao4 & "],"
			sSQL = sSQL & "CodUsuario =$[" & mCodUsuario & "],"
			sSQL = sSQL & "CodAvaliador =$[" & mCodAvaliador & "]"
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodPessoa = %" & mCodPessoa
			sSQL = sSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
			sSQL = sSQL & " AND CodFator =$[" & mCodFator & "]"
			sSQL = sSQL & " AND OrdemGrau = %" & CStr(mOrdemGrau)
			sSQL = sSQL & " AND DataRegistro = @" & mDataRegistro
			sSQL = sSQL & " AND HoraRegistro =$[" & mHoraRegistro & "]"
			
		End If
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		mRetorno = 0
		
Exit_Line: 
		
		
		Exit Sub
		
Erro_Salva: 
		
		' When the error routine returns 4, control goes back to Monta_Comando and the statement
		' is retried; any other answer ends with Retorno 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume Monta_Comando
		End If
		mRetorno = 2
		Resume Exit_Line
		
	End Sub
	
	'% sMoveDados: recupera informacoes dos campos da tabela
	Private Sub sMoveDados()
		
		On Error GoTo Erro_sMoveDados
		
		' A missing set or one already past its end gives Retorno 1 and leaves the properties
		' unchanged.
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		' Each NULL column maps to 0 for the numeric fields and to an empty string for the text
		' fields, so the properties never hold DBNull.
		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If
		
		If IsDBNull(mDset.Fields("CodGrupoFator").Value) Then
			mCodGrupoFator = ""
		Else
			mCodGrupoFator = mDset.Fields("CodGrupoFator").Value
		End If
		
		If IsDBNull(mDset.Fields("CodFator").Value) Then
			mCodFator = ""
		Else
			mCodFator = mDset.Fields("CodFator").Value
		End If
		
		If IsDBNull(mDset.Fields("OrdemGrau").Value) Then
			mOrdemGrau = 0
		Else
			mOrdemGrau = mDset.Fields("OrdemGrau").Value
		End If
		
		If IsDBNull(mDset.Fields("DataRegistro").Value) Then
			mDataRegistro = ""
		Else
			mDataRegistro = mDset.Fields("DataRegistro").Value
		End If
		
		If IsDBNull(mDset.Fields("HoraRegistro").Value) Then
			mHoraRegistro = ""
		Else
			mHoraRegistro = mDset.Fields("HoraRegistro").Value
		End If
		
		If IsDBNull(mDset.Fields("Observacao1").Value) Then
			mObservacao1 = ""
		Else
			mObservacao1 = mDset.Fields("Observacao1").Value
		End If
		
		If IsDBNull(mDset.Fields("Observacao2").Value) Then
			mObservacao2 = ""
		Else
			mObservacao2 = mDset.Fields("Observacao2").Value
		End If
		
		If IsDBNull(mDset.Fields("Observacao3").Value) Then
			mObservacao3 = ""
		Else
			mObservacao3 = mDset.Fields("Observacao3").Value
		End If
		
		If IsDBNull(mDset.Fields("Observacao4").Value) Then
			mObservacao4 = ""
		Else
			mObservacao4 = mDset.Fields("Observacao4").Value
		End If
		
		If IsDBNull(mDset.Fields("CodUsuario").Value) Then
			mCodUsuario = ""
		Else
			mCodUsuario = mDset.Fields("CodUsuario").Value
		End If
		
		If IsDBNull(mDset.Fields("CodAvaliador").Value) Then
			mCodAvaliador = ""
		Else
			mCodAvaliador = mDset.Fields("CodAvaliador").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Erro_sMoveDados: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	'% Exclui: Exclui historico perfil informado
	Public Sub Exclui()
		
		Dim sSQLB As String
		
		On Error GoTo Erro_Exclui
		
		' Deletes by the same six-column match as BuscaChave, so the key properties must hold the
		' values of the row to remove.
		sSQLB = "DELETE FROM CRL_HISTORICO_PESSOA_PERFIL"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " CodPessoa = %" & mCodPessoa
		sSQLB = sSQLB & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSQLB = sSQLB & " AND CodFator =$[" & mCodFator & "]"
		sSQLB = sSQLB & " AND OrdemGrau = %" & CStr(mOrdemGrau)
		sSQLB = sSQLB & " AND DataRegistro = @" & mDataRegistro
		sSQLB = sSQLB & " AND HoraRegistro =$[" & mHoraRegistro & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				mCnx.Execute(.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		mRetorno = 0
		
		Exit Sub
		
Erro_Exclui: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	'% LeProximo: Le a proxima linha do set
	Public Sub LeProximo()
		
		' With Resume Next, an error in MoveNext or sMoveDados does not stop the method; the EOF
		' check that follows still decides whether Retorno becomes 1.
		On Error Resume Next
		
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		' Moves before reading, so the first row already loaded by MontaSet is not read twice.
		mDset.MoveNext()
		
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		Call sMoveDados()
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		' Only drops this object's references to the recordset and the connection; neither one has
		' Close called on it here.
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		' Setting -1 here makes MontaSet and BuscaChave report error 1020 until BDClasse supplies
		' a value.
		mTipoBanco = -1
		
		mCodGrupoFator = ""
		mCodFator = ""
		mHoraRegistro = ""
		mObservacao1 = ""
		mObservacao2 = ""
		mObservacao3 = ""
		mObservacao4 = ""
		mCodUsuario = ""
		mCodAvaliador = ""
		
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		' Runs the same cleanup as Class_Terminate_VB6, and SuppressFinalize keeps the runtime
		' from finalizing the object later.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
