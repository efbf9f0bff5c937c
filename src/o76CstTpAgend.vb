Option Strict Off
Option Explicit On

''' <summary>
''' Reads and writes rows of the CST_TIPO_AGENDAMENTO table for one company and branch, keyed by
''' CodEmpresa, NroFilial and Codigo, and holds each column in a property. A caller sets a
''' connection through BDConexao and a database kind through BDClasse. It then calls MontaSet to
''' load one row or, when TotalSet is on, every row of the branch ordered by Codigo, and moves
''' through further rows with LeProximo. Salva needs BuscaChave to run first, because it chooses
''' between INSERT and UPDATE from the key check that BuscaChave records. Each SQL text goes through
''' CR77Lib.oSQL.CR_Traduz before it runs, and the result is reported through Retorno: 0 after
''' success, 1 when no row is available, 2 on error.
''' </summary>
Friend Class o76CstTpAgend
	Implements System.IDisposable
	
	' Nome da Classe  : o76CstTpAgend
	' Prefixo        : o76
	' Tabela do Banco: CST_TIPO_AGENDAMENTO
	' Proposito      : Tipos de agendamento
	' Gerada em      : sábado, 14 de setembro de 2019
	
	Private Const ctObj As String = "o76CstTpAgend"
	
	''' <summary>
	''' Set by BuscaChave to show whether a row with the current key was found; Salva uses it to
	''' choose INSERT or UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave finished its query; Salva refuses to run while this is False.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Cursor opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row into
	''' the fields.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Result of the last MontaSet, Salva, Exclui, LeProximo or row copy: 0 success, 1 no row, 2
	''' error. BuscaChave reports through its return value instead.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet drops the Codigo filter and returns all rows of the company and branch
	''' ordered by Codigo.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in New; MontaSet and BuscaChave refuse to run until BDClasse sets another
	''' value.
	''' </summary>
	Private mTipoBanco As Short
	
	
	' Propriedades internas derivadas da Tabela ***********************
	Private mCodEmpresa As String
	Private mNroFilial As Short
	Private mCodigo As String
	Private mDenominacao As String
	Private mStatus As Short
	Private mEndereco1 As String
	Private mEndereco2 As String
	Private mNroMaxAgDia As Short
	Private mAcaoAgMaxDia As Short
	Private mNroMaxAgHora As Short
	Private mAcaoAgMaxHora As Short
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public Property NroFilial() As Short
		Get
			NroFilial = mNroFilial
		End Get
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	Public Property Codigo() As String
		Get
			Codigo = mCodigo
		End Get
		Set(ByVal Value As String)
			mCodigo = Value
		End Set
	End Property
	
	Public Property Denominacao() As String
		Get
			Denominacao = mDenominacao
		End Get
		Set(ByVal Value As String)
			mDenominacao = Value
		End Set
	End Property
	
	Public Property Status() As Short
		Get
			Status = mStatus
		End Get
		Set(ByVal Value As Short)
			mStatus = Value
		End Set
	End Property
	
	Public Property Endereco1() As String
		Get
			Endereco1 = mEndereco1
		End Get
		Set(ByVal Value As String)
			mEndereco1 = Value
		End Set
	End Property
	
	Public Property Endereco2() As String
		Get
			Endereco2 = mEndereco2
		End Get
		Set(ByVal Value As String)
			mEndereco2 = Value
		End Set
	End Property
	
	Public Property NroMaxAgDia() As Short
		Get
			NroMaxAgDia = mNroMaxAgDia
		End Get
		Set(ByVal Value As Short)
			mNroMaxAgDia = Value
		End Set
	End Property
	
	Public Property AcaoAgMaxDia() As Short
		Get
			AcaoAgMaxDia = mAcaoAgMaxDia
		End Get
		Set(ByVal Value As Short)
			mAcaoAgMaxDia = Value
		End Set
	End Property
	
	Public Property NroMaxAgHora() As Short
		Get
			NroMaxAgHora = mNroMaxAgHora
		End Get
		Set(ByVal Value As Short)
			mNroMaxAgHora = Value
		End Set
	End Property
	
	Public Property AcaoAgMaxHora() As Short
		Get
			AcaoAgMaxHora = mAcaoAgMaxHora
		End Get
		Set(ByVal Value As Short)
			mAcaoAgMaxHora = Value
		End Set
	End Property
	'*********************Final das definições de campos*****************
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			' Setting a connection also switches MontaSet to the full listing, so a caller who
			' wants a single row must set TotalSet to False after this property, not before.
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		Dim sSQLCmd As String
		
		On Error GoTo MontaSet_Error
		
		sSQLCmd = ""
		
		' Both guards report the error and return 2 before any query is built, so the connection
		' and BDClasse must be set first.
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
		
		' Each call replaces the previous cursor, so LeProximo afterwards walks only the newest
		' result.
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		sSQLCmd = "SELECT * FROM CST_TIPO_AGENDAMENTO"
		sSQLCmd = sSQLCmd & " WHERE "
		' String values go inside $[...] and numeric ones follow %; CR_Traduz receives this text,
		' and its CR_SQLGerado output is what runs. Example: company A and branch 3 give
		' CodEmpresa =$[A] AND NroFilial = %3.
		sSQLCmd = sSQLCmd & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQLCmd = sSQLCmd & " AND NroFilial = %" & mNroFilial
		
		' With TotalSet False, exactly one key is matched; otherwise ORDER BY Codigo is appended
		' so LeProximo visits codes in ascending order.
		If mTotalSet = False Then
			sSQLCmd = sSQLCmd & " AND Codigo =$[" & mCodigo & "]"
		Else
			sSQLCmd = sSQLCmd & " ORDER BY Codigo"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQLCmd, False) = True Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With 
		
		' An empty result sets 1 and leaves the properties as they were; otherwise the first row
		' is copied, and sMoveDados sets Retorno to 0.
		If mDset.EOF Then
			mRetorno = 1
		Else
			sMoveDados()
		End If
		
		Exit Sub
MontaSet_Error: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Checks whether a row exists for the current CodEmpresa, NroFilial and Codigo and records the
	''' result for Salva; it does not load the row or change Retorno.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim sSQLCmd As String
		Dim rst As ADODB.Recordset
		
		On Error GoTo BuscaChave_Error
		
		sSQLCmd = ""
		
		' Cleared at the start so that a failed or interrupted check leaves Salva blocked.
		mBuscaChave = False
		
		BuscaChave = False
		
		' Verificar se o CONNECTION foi setado
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		sSQLCmd = "SELECT * FROM CST_TIPO_AGENDAMENTO"
		sSQLCmd = sSQLCmd & " WHERE "
		sSQLCmd = sSQLCmd & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQLCmd = sSQLCmd & " AND NroFilial = %" & mNroFilial
		sSQLCmd = sSQLCmd & " AND Codigo =$[" & mCodigo & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(sSQLCmd, False) = True Then
				rst = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Jumps to cleanup with mBuscaChave still False, so Salva stays blocked.
				GoTo BuscaChave_Final
			End If
			
		End With 
		
		If rst.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		
BuscaChave_Final: 
		' Finalizacao e liberacao de memoria
		If Not rst Is Nothing AndAlso rst.State = ADODB.ObjectStateEnum.adStateOpen Then rst.Close()
		rst = Nothing
		Exit Function
		
BuscaChave_Error: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume BuscaChave_Final
		
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert and any other value for an update; the request must agree with
	''' the last BuscaChave result. Example: if the key was found and pModo is 1, error 15 is shown
	''' and Retorno is 2; if the key is missing and pModo is 0, error 45 is shown and Retorno is 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim sSQLCmd As String
		
		On Error GoTo Salva_Error
		
		sSQLCmd = ""
		
		If mBuscaChave = False Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mChaveExiste = False Then
			If pModo <> 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				' These assignments normalise pModo so that only 1 or 0 reaches the builder below.
				pModo = 1
			End If
		Else
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				pModo = 0
			End If
		End If
		
Salva_Monta: 
		If pModo = 1 Then
			sSQLCmd = "INSERT INTO CST_TIPO_AGENDAMENTO("
			sSQLCmd = sSQLCmd & "CodEmpresa,"
			sSQLCmd = sSQLCmd & "NroFilial,"
			sSQLCmd = sSQLCmd & "Codigo,"
			sSQLCmd = sSQLCmd & "Denominacao,"
			sSQLCmd = sSQLCmd & "Status,"
			sSQLCmd = sSQLCmd & "Endereco1,"
			sSQLCmd = sSQLCmd & "Endereco2,"
			sSQLCmd = sSQLCmd & "NroMaxAgDia,"
			sSQLCmd = sSQLCmd & "AcaoAgMaxDia,"
			sSQLCmd = sSQLCmd & "NroMaxAgHora,"
			sSQLCmd = sSQLCmd & "AcaoAgMaxHora)"
			sSQLCmd = sSQLCmd & " VALUES ("
			sSQLCmd = sSQLCmd & "$[" & mCodEmpresa & "],"
			sSQLCmd = sSQLCmd & "%" & mNroFilial & ","
			sSQLCmd = sSQLCmd & "$[" & mCodigo & "],"
			sSQLCmd = sSQLCmd & "$[" & mDenominacao & "],"
			sSQLCmd = sSQLCmd & "%" & mStatus & ","
			sSQLCmd = sSQLCmd & "$[" & mEndereco1 & "],"
			sSQLCmd = sSQLCmd & "$[" & mEndereco2 & "],"
			sSQLCmd = sSQLCmd & "%" & mNroMaxAgDia & ","
			sSQLCmd = sSQLCmd & "%" & mAcaoAgMaxDia & ","
			sSQLCmd = sSQLCmd & "%" & mNroMaxAgHora & ","
			sSQLCmd = sSQLCmd & "%" & mAcaoAgMaxHora & ")"
		Else
			' Key columns appear only in the WHERE clause, so an update cannot change CodEmpresa,
			' NroFilial or Codigo.
			sSQLCmd = "UPDATE CST_TIPO_AGENDAMENTO SET "
			sSQLCmd = sSQLCmd & "Denominacao =$[" & mDenominacao & "],"
			sSQLCmd = sSQLCmd & "Status = %" & mStatus & ","
			sSQLCmd = sSQLCmd & "Endereco1 =$[" & mEndereco1 & "],"
			sSQLCmd = sSQLCmd & "Endereco2 =$[" & mEndereco2 & "],"
			sSQLCmd = sSQLCmd & "NroMaxAgDia = %" & mNroMaxAgDia & ","
			sSQLCmd = sSQLCmd & "AcaoAgMaxDia = %" & mAcaoAgMaxDia & ","
			sSQLCmd = sSQLCmd & "NroMaxAgHora = %" & mNroMaxAgHora & ","
			sSQLCmd = sSQLCmd & "AcaoAgMaxHora = %" & mAcaoAgMaxHora
			sSQLCmd = sSQLCmd & " WHERE "
			sSQLCmd = sSQLCmd & " CodEmpresa =$[" & mCodEmpresa & "]"
			sSQLCmd = sSQLCmd & " AND NroFilial = %" & mNroFilial
			sSQLCmd = sSQLCmd & " AND Codigo =$[" & mCodigo & "]"
		End If
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQLCmd, False) = True Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With 
		
		mRetorno = 0
		
Salva_Final: 
		Exit Sub
		
Salva_Error: 
		' When the error display returns 4, the statement is rebuilt and run again from
		' Salva_Monta; any other answer ends with Retorno 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume Salva_Monta
		End If
		mRetorno = 2
		Resume Salva_Final
		
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into the fields, turning DBNull into an empty string for
	''' text columns and 0 for numeric ones, then sets Retorno to 0. With no cursor or at EOF, it
	''' sets 1 and leaves the fields unchanged.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo MoveDados_Error
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Campos 
		If IsDBNull(mDset("CodEmpresa").Value) = True Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mDset("CodEmpresa").Value
		End If
		
		If IsDBNull(mDset("NroFilial").Value) = True Then
			mNroFilial = 0
		Else
			' Option Strict Off lets the field value convert implicitly to Short; a value outside
			' the Short range raises an error, and the handler turns it into Retorno 2.
			mNroFilial = mDset("NroFilial").Value
		End If
		
		If IsDBNull(mDset("Codigo").Value) = True Then
			mCodigo = ""
		Else
			mCodigo = mDset("Codigo").Value
		End If
		
		If IsDBNull(mDset("Denominacao").Value) = True Then
			mDenominacao = ""
		Else
			mDenominacao = mDset("Denominacao").Value
		End If
		
		If IsDBNull(mDset("Status").Value) = True Then
			mStatus = 0
		Else
			mStatus = mDset("Status").Value
		End If
		
		If IsDBNull(mDset("Endereco1").Value) = True Then
			mEndereco1 = ""
		Else
			mEndereco1 = mDset("Endereco1").Value
		End If
		
		If IsDBNull(mDset("Endereco2").Value) = True Then
			mEndereco2 = ""
		Else
			mEndereco2 = mDset("Endereco2").Value
		End If
		
		If IsDBNull(mDset("NroMaxAgDia").Value) = True Then
			mNroMaxAgDia = 0
		Else
			mNroMaxAgDia = mDset("NroMaxAgDia").Value
		End If
		
		If IsDBNull(mDset("AcaoAgMaxDia").Value) = True Then
			mAcaoAgMaxDia = 0
		Else
			mAcaoAgMaxDia = mDset("AcaoAgMaxDia").Value
		End If
		
		If IsDBNull(mDset("NroMaxAgHora").Value) = True Then
			mNroMaxAgHora = 0
		Else
			mNroMaxAgHora = mDset("NroMaxAgHora").Value
		End If
		
		If IsDBNull(mDset("AcaoAgMaxHora").Value) = True Then
			mAcaoAgMaxHora = 0
		Else
			mAcaoAgMaxHora = mDset("AcaoAgMaxHora").Value
		End If
		
		mRetorno = 0
		Exit Sub
		
MoveDados_Error: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes by the current key alone. It needs neither BuscaChave nor the BDClasse check, and a
	''' missing connection ends in the handler with Retorno 2.
	''' </summary>
	Public Sub Exclui()
		Dim sSQLCmd As String
		
		On Error GoTo Exclui_Error
		
		sSQLCmd = "DELETE FROM CST_TIPO_AGENDAMENTO"
		sSQLCmd = sSQLCmd & " WHERE "
		sSQLCmd = sSQLCmd & " CodEmpresa =$[" & mCodEmpresa & "]"
		sSQLCmd = sSQLCmd & " AND NroFilial = %" & mNroFilial
		sSQLCmd = sSQLCmd & " AND Codigo =$[" & mCodigo & "]"
		
		With CR77Lib.oSQL
			If .CR_Traduz(sSQLCmd, False) = True Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With 
		
		mRetorno = 0
		
		Exit Sub
		
Exclui_Error: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances the cursor opened by MontaSet and copies the next row, or sets Retorno to 1 at the
	''' end. On Error Resume Next means a failing move is skipped rather than shown.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		With mDset
			.MoveNext() 
			If .EOF = True Then
				mRetorno = 1
			Else
				sMoveDados()
			End If
		End With 
		
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Releases the references to the cursor and the connection; Dispose calls this.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
	''' <summary>
	''' Starts with no connection, BDClasse at -1 and empty text fields, so queries are refused
	''' until the caller sets up the object.
	''' </summary>
	Public Sub New()
		MyBase.New()
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco = -1
		
		mCodEmpresa = ""
		mCodigo = ""
		mDenominacao = ""
		mEndereco1 = ""
		mEndereco2 = ""
		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not used; both paths run the same release.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
