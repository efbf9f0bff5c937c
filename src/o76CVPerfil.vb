Option Strict Off
Option Explicit On

'#########################################################################
'DESCRICAO TABELA PERFIL DA PESSOA (FATORES)
'NOME DA TABELA         : CRL_PESSOA_PERFIL
'CHAVE DA TABELA
'CAMPO                TIPO
'CodPessoa             Integer
'CodGrupoFator         Text         (10)
'CodFator              Text         (10)
'CAMPOS DA TABELA
'OrdemGrau             Integer      (ordem do grau do fator)
'CAMPOS RELACIONADOS
'DenominacaoFator      CAD_FATOR.Denominacao
'#########################################################################
Class o76CVPerfil
	Implements IDisposable
	
	
	
	'% TRATAMENTO DE ERROS DA CLASSE ******************************************
	Private Const ctObj As String = "o76CVPerfil"
	'**************************************************************************
	
	'% VARIAVEIS INTERNAS DA CLASSE *******************************************
	Private mChaveExiste As Boolean
	''' <summary>
	''' Set to True only after BuscaChave has run its query. Salva refuses to work until it is True,
	''' and mChaveExiste holds the result of that lookup.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Result of the last operation: 0 for success, 1 for no row or end of the set, 2 for an error.
	''' BuscaChave leaves it unchanged.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' True makes MontaSet read every factor of the person, sorted. False restricts it to the
	''' single key row. Setting BDConexao resets this to True, so TotalSet must be assigned after
	''' the connection for a partial set.
	''' </summary>
	Private mTotalSet As Boolean
	''' <summary>
	''' Stays at -1 from the constructor until BDClasse is set. MontaSet and BuscaChave stop with
	''' error 1020 while it is -1, but Salva and Exclui do not check it.
	''' </summary>
	Private mTipoBanco As Short
	'**************************************************************************
	
	'% VARIAVEIS DAS PROPRIEDADES DA CLASSE ***********************************
	Private mCodPessoa As Integer
	Private mCodGrupoFator As String
	Private mCodFator As String
	Private mOrdemGrau As Short
	'**************************************************************************
	
	'% VARIAVEIS DAS PROPRIEDADES RELACIONADAS ********************************
	Private mDenominacaoFator As String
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
	
	'% DenominacaoFator (R): Denominação do fator (CAD_FATOR)
	Public ReadOnly Property DenominacaoFator() As String
		Get
			
			DenominacaoFator = mDenominacaoFator
			
		End Get
	End Property
	
	'% BDConexao (R/W): Conexão com banco de dados
	Public Property BDConexao() As ADODB.Connection
		Get
			
			BDConexao = mCnx
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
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
	
	'% MontaSet: Monta record set dos fatores da pessoa (completo) ou do fator
	' informado (parcial)
	Public Sub MontaSet()
		
		' The query is written with % before numeric values and $[ ] around text values.
		' CR77Lib.oSQL.CR_Traduz turns it into the SQL that is actually executed. The first row is
		' copied into the properties.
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
		
		' The previous set is released before querying, so if the query fails LeProximo finds no
		' set and returns 1.
		mDset = Nothing
		
		sSQLB = "SELECT P.CodPessoa, P.CodGrupoFator, P.CodFator, P.OrdemGrau,"
		sSQLB = sSQLB & " F.Denominacao AS DenominacaoFator"
		' A LEFT JOIN keeps profile rows that have no matching CAD_FATOR entry. Their
		' DenominacaoFator comes back null and sMoveDados maps it to "".
		sSQLB = sSQLB & " FROM CRL_PESSOA_PERFIL P LEFT JOIN CAD_FATOR F"
		sSQLB = sSQLB & " ON F.CodGrupoFator = P.CodGrupoFator"
		sSQLB = sSQLB & " AND F.CodFator = P.CodFator"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " P.CodPessoa = %" & CStr(mCodPessoa)
		If Not mTotalSet Then
			' Partial mode filters on the full key. For person 15, group A and factor B the text
			' ends "P.CodPessoa = %15 AND P.CodGrupoFator =$[A] AND P.CodFator =$[B]".
			sSQLB = sSQLB & " AND P.CodGrupoFator =$[" & mCodGrupoFator & "]"
			sSQLB = sSQLB & " AND P.CodFator =$[" & mCodFator & "]"
		Else 
			' Sorting is added only in full mode, so LeProximo walks the rows by group and then by
			' factor.
			sSQLB = sSQLB & " ORDER BY P.CodGrupoFator ASC, P.CodFator ASC"
		End If
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				' If translation fails, error 1019 is shown together with the translator message
				' and the generated SQL.
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		' On an empty result Retorno is 1 and the properties keep whatever values they held
		' before.
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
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
		
		' Checks whether a CRL_PESSOA_PERFIL row exists with the current CodPessoa, CodGrupoFator
		' and CodFator, and records the answer for Salva.
		Dim rs As ADODB.Recordset
		Dim sSQLB As String
		
		On Error GoTo Erro_BuscaChave
		
		' The flags are reset first, so any early exit leaves Salva blocked until a lookup
		' succeeds.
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
		
		sSQLB = "SELECT * FROM CRL_PESSOA_PERFIL"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " CodPessoa = %" & CStr(mCodPessoa)
		sSQLB = sSQLB & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSQLB = sSQLB & " AND CodFator =$[" & mCodFator & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLB, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Exit_Line
			End If
			
		End With 'WITH CR77Lib.oSQL
		
		If rs.EOF Then
			
			mChaveExiste = False
			BuscaChave = False
			
		Else
			
			mChaveExiste = True
			BuscaChave = True
			
		End If
		
		' Reached only after the query has run, whether or not it found a row.
		mBuscaChave = True
		
Exit_Line: 
		
		' The recordset is released on the normal path, on the translation-failure path and on the
		' error path.
		rs = Nothing
		
		Exit Function
		
Erro_BuscaChave: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Exit_Line
		
	End Function
	
	'% Salva: Alteração/Inclusão (pModo = 1: inclusão)
	Public Sub Salva(ByVal pModo As Short)
		
		' Chooses the command from the lookup result and pModo. A missing key with pModo 1 inserts
		' and with any other value gives error 45. An existing key with pModo 1 gives error 15 and
		' with any other value updates.
		Dim sSQL As String
		Dim iModo As Short
		
		On Error GoTo Erro_Salva
		
		sSQL = ""
		
		If Not mBuscaChave Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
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
		
' Retry target for the error handler: the command is rebuilt from the current fields and executed
' again.
Monta_Comando: 
		
		If iModo = 1 Then
			
			sSQL = "INSERT INTO CRL_PESSOA_PERFIL("
			sSQL = sSQL & "CodPessoa,"
			sSQL = sSQL & "CodGrupoFator,"
			sSQL = sSQL & "CodFator,"
			sSQL = sSQL & "OrdemGrau)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "%" & CStr(mCodPessoa) & ","
			sSQL = sSQL & "$[" & mCodGrupoFator & "],"
			sSQL = sSQL & "$[" & mCodFator & "],"
			sSQL = sSQL & "%" & CStr(mOrdemGrau) & ")"
			
		Else
			
			' Only OrdemGrau is changed. The key columns serve only to locate the row.
			sSQL = "UPDATE CRL_PESSOA_PERFIL SET "
			sSQL = sSQL & "OrdemGrau = %" & CStr(mOrdemGrau)
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " CodPessoa = %" & CStr(mCodPessoa)
			sSQL = sSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
			sSQL = sSQL & " AND CodFator =$[" & mCodFator & "]"
			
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
		
		' Reached only after Execute returns without raising an error.
		mRetorno = 0
		
Exit_Line: 
		
		
		Exit Sub
		
Erro_Salva: 
		
		' If the error dialog returns 4, the command is built and executed again. Any other answer
		' sets Retorno to 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume Monta_Comando
		End If
		mRetorno = 2
		Resume Exit_Line
		
	End Sub
	
	'% sMoveDados: recupera informacoes dos campos da tabela
	Private Sub sMoveDados()
		
		On Error GoTo Erro_sMoveDados
		
		' This check guards direct calls, since MontaSet already tests for EOF before calling
		' here.
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		If mDset.EOF Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		' Null columns become 0 or "", so the properties never hold DBNull.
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
			' Under Option Strict Off the field is converted to Short. A value outside that range
			' raises an error, and Retorno becomes 2.
			mOrdemGrau = mDset.Fields("OrdemGrau").Value
		End If
		
		If IsDBNull(mDset.Fields("DenominacaoFator").Value) Then
			mDenominacaoFator = ""
		Else
			mDenominacaoFator = mDset.Fields("DenominacaoFator").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
Erro_sMoveDados: 
		
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	'% Exclui: Exclui o fator informado do perfil da pessoa
	Public Sub Exclui()
		
		' The DELETE matches OrdemGrau as well as the key. If the property no longer matches the
		' stored value, for example 3 against a stored 2, no row is deleted and Retorno is still
		' 0.
		Dim sSQLB As String
		
		On Error GoTo Erro_Exclui
		
		If mCnx Is Nothing Then
			
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: Exclui", 1)
			mRetorno = 2
			Exit Sub
			
		End If
		
		sSQLB = "DELETE FROM CRL_PESSOA_PERFIL"
		sSQLB = sSQLB & " WHERE "
		sSQLB = sSQLB & " CodPessoa = %" & CStr(mCodPessoa)
		sSQLB = sSQLB & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		sSQLB = sSQLB & " AND CodFator =$[" & mCodFator & "]"
		sSQLB = sSQLB & " AND OrdemGrau = %" & CStr(mOrdemGrau)
		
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
		
		' Errors are suppressed here, so a failing MoveNext or read does not raise to the caller.
		On Error Resume Next
		
		If mDset Is Nothing Then
			
			mRetorno = 1
			Exit Sub
			
		End If
		
		' Advance first, then test EOF. At the end Retorno is 1 and the properties keep the last
		' row read.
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
		
		mDset = Nothing
		' Only the references are dropped; the connection itself is not closed here.
		mCnx = Nothing
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		' -1 marks the database type as not yet set, which MontaSet and BuscaChave test for.
		mTipoBanco = -1
		
		mCodGrupoFator = ""
		mCodFator = ""
		mDenominacaoFator = ""
		
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is ignored, so every Dispose releases the recordset and connection
	''' references the same way.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
