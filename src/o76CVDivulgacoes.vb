'------------------------------------------------------------------------------------------
'    Class : o76CVDivulgacoes()
'------------------------------------------------------------------------------------------
Option Strict Off
Option Explicit On
''' <summary>
''' Maps rows of table CST_DIVULGACOES_TEC, keyed by CodPessoa plus NroSequencial, onto properties
''' and reads, inserts, updates and deletes them over a caller-supplied ADODB connection. Each
''' statement is written with % markers before numbers and $[...] around text, passed to
''' oSQL.CR_Traduz, and the text from CR_SQLGerado is what gets executed. Callers set BDConexao and
''' BDClasse first; Salva needs a successful BuscaChave beforehand, because it picks insert or
''' update from the flags BuscaChave leaves. Failures go through oErr.CR_ExibeErros, and Retorno
''' holds 0 for success, 1 for no row and 2 for an error.
''' </summary>
Friend Class o76CVDivulgacoes
	Implements System.IDisposable

	'Variaveis para uso interno da classe
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' Set only when BuscaChave ran its query without error; mChaveExiste then tells whether the
	''' key row was found. Salva relies on both.
	''' </summary>
	Private mBuscaChave As Boolean = False
	''' <summary>
	''' Belongs to the caller; this class runs statements on it but never closes it.
	''' </summary>
	Private mCnx As ADODB.Connection = Nothing
	''' <summary>
	''' Opened by MontaSet and walked forward by LeProximo; each row is copied into the property
	''' fields by sMoveDados.
	''' </summary>
	Private mDset As ADODB.Recordset = Nothing
	Private mRetorno As Short
	''' <summary>
	''' True makes MontaSet read every row of the person in NroSequencial order; False limits it to
	''' the single row of the current key.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means unset; MontaSet, BuscaChave and CalcNroRegs stop with error 1020 while it keeps
	''' that value.
	''' </summary>
	Private mTipoBanco As Short = -1
	'Variaveis para guardar propriedades da classe
	Private mCodPessoa As Integer
	Private mNroSequencial As Short
	Private mTitulo As String = ""
	Private mStatus As Short
	Private mDescricao As String = ""
	Private mDescricao1 As String = ""
	Private mDescricao2 As String = ""
	Private mDescricao3 As String = ""
	Private mDescricao4 As String = ""
	Private mDescricao5 As String = ""

	Public Property CodPessoa() As Integer
		Get

			CodPessoa = mCodPessoa

		End Get

		Set(ByVal Value As Integer)

			mCodPessoa = Value

		End Set
	End Property


	Public Property NroSequencial() As Short
		Get

			NroSequencial = mNroSequencial

		End Get

		Set(ByVal Value As Short)

			mNroSequencial = Value

		End Set
	End Property


	Public Property Titulo() As String
		Get

			Titulo = mTitulo

		End Get

		Set(ByVal Value As String)

			mTitulo = Value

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


	Public Property Descricao() As String
		Get

			Descricao = mDescricao

		End Get

		Set(ByVal Value As String)

			mDescricao = Value

		End Set
	End Property


	Public Property Descricao1() As String
		Get

			Descricao1 = mDescricao1

		End Get

		Set(ByVal Value As String)

			mDescricao1 = Value

		End Set
	End Property


	Public Property Descricao2() As String
		Get

			Descricao2 = mDescricao2

		End Get

		Set(ByVal Value As String)

			mDescricao2 = Value

		End Set
	End Property


	Public Property Descricao3() As String
		Get

			Descricao3 = mDescricao3

		End Get

		Set(ByVal Value As String)

			mDescricao3 = Value

		End Set
	End Property

	Public Property Descricao4() As String
		Get

			Descricao4 = mDescricao4

		End Get

		Set(ByVal Value As String)

			mDescricao4 = Value

		End Set
	End Property

	Public Property Descricao5() As String
		Get

			Descricao5 = mDescricao5

		End Get

		Set(ByVal Value As String)

			mDescricao5 = Value

		End Set
	End Property

	Public Property BDConexao() As ADODB.Connection
		Get

			BDConexao = mCnx

		End Get


		Set(ByVal Value As ADODB.Connection)

			mCnx = Value
			' Assigning a connection switches to whole-set reading, so a caller wanting one row
			' must set TotalSet to False after BDConexao.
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


	''' <summary>
	''' Opens mDset for CodPessoa and loads the first row into the properties; later rows come from
	''' LeProximo.
	''' </summary>
	Public Sub MontaSet()

		On Error GoTo TrataErro

		Dim mSQL2 As String
		mSQL2 = ""

		If mCnx Is Nothing Then
			oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)

			mRetorno = 2
			Exit Sub
		End If

		If mTipoBanco = -1 Then
			oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)

			mRetorno = 2
			Exit Sub
		End If

		' Closes the previous recordset first so a repeated call never leaves an open one behind.
		If Not mDset Is Nothing Then
			If mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset

		mSQL2 = "SELECT * FROM CST_DIVULGACOES_TEC"

		' For CodPessoa 12, NroSequencial 3 and TotalSet False this yields "... WHERE CodPessoa =
		' %12 AND NroSequencial = %3" before translation.
		mSQL2 = mSQL2 & " WHERE CodPessoa = %" & mCodPessoa
		If Not mTotalSet Then
			mSQL2 = mSQL2 & " AND NroSequencial = %" & mNroSequencial
		Else
			mSQL2 = mSQL2 & " ORDER BY NroSequencial ASC"
		End If

		With oSQL
			If .CR_Traduz(mSQL2, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)

				mRetorno = 2
				Exit Sub
			End If
		End With

		' With no rows the properties keep their earlier values and Retorno becomes 1.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		Else
			Call sMoveDados()
		End If

		Exit Sub

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet " & oSQL.CR_SQLGerado, 0)

		mRetorno = 2
	End Sub

	''' <summary>
	''' Returns the next free NroSequencial for pCodPess, taken as the highest existing one plus
	''' one: a maximum of 4 gives 5, no rows give 1. It stays -1 when the SQL cannot be translated
	''' or an error is raised before a value is set.
	''' </summary>
	Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short

		On Error GoTo TrataErro

		Dim mSQL As String
		Dim mSet As ADODB.Recordset

		mSQL = "SELECT MAX(NroSequencial) as M FROM CST_DIVULGACOES_TEC"
		BuscaProxRegistro = -1

		mSQL = mSQL & " WHERE CodPessoa =%" & pCodPess

		With oSQL
			If .CR_Traduz(mSQL, False) Then
				mSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaProxRegistro", 0)

				Exit Function
			End If
		End With

		If mSet.EOF Then
			BuscaProxRegistro = 1
		Else
			' MAX over zero rows still gives one row whose value is null, so that case also means
			' the first number, 1.
			If IsDBNull(mSet.Fields("M").Value) Then
				BuscaProxRegistro = 1
			Else
				BuscaProxRegistro = mSet.Fields("M").Value + 1
			End If
		End If

TrataSaidaFuncao:

		mSet = Nothing

		Exit Function

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaProxRegistro", 0)

		Resume TrataSaidaFuncao

	End Function

	''' <summary>
	''' Looks up the current key. The return value is True whenever the query ran, whether or not
	''' the row exists; existence is kept in mChaveExiste for Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean

		On Error GoTo TrataErro

		Dim mSQL As String
		Dim mSet As ADODB.Recordset

		mSQL = ""

		mBuscaChave = False
		BuscaChave = False

		If mCnx Is Nothing Then
			oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)

			Exit Function
		End If

		If mTipoBanco = -1 Then
			oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)

			Exit Function
		End If

		mSQL = "SELECT * FROM CST_DIVULGACOES_TEC"
		mSQL = mSQL & " WHERE "

		mSQL = mSQL & " CodPessoa = %" & mCodPessoa
		mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial

		With oSQL
			If .CR_Traduz(mSQL, False) Then
				mSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)

				GoTo TrataSaidaFuncao
			End If
		End With

		If mSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If

		mBuscaChave = True
		BuscaChave = True

TrataSaidaFuncao:

		' Every exit path, including the error path through Resume, passes here so the lookup
		' recordset is closed.
		If Not mSet Is Nothing Then
			If mSet.State = ADODB.ObjectStateEnum.adStateOpen Then mSet.Close()
		End If
		mSet = Nothing

		Exit Function

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)

		mBuscaChave = False
		BuscaChave = False

		Resume TrataSaidaFuncao

	End Function


	''' <summary>
	''' pModo 1 inserts and any other value updates. Insert is refused with error 15 when the key
	''' already exists, update with error 45 when it does not, both leaving Retorno at 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)

		On Error GoTo TrataErro

		Dim mSQL As String
		mSQL = ""

		If Not mBuscaChave Then
			oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)

			mRetorno = 2
			Exit Sub
		End If

		If Not mChaveExiste Then
			Select Case pModo
				Case 1
					pModo = 1
				Case Else
					oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 1)

					mRetorno = 2
					Exit Sub
			End Select
		Else
			Select Case pModo
				Case 1
					oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 1)

					mRetorno = 2
					Exit Sub
				Case Else
					pModo = 0
			End Select
		End If

		' The insert writes all ten columns; the update changes all but the two key columns and
		' matches the row by that key.
		If pModo = 1 Then
			mSQL = "INSERT INTO CST_DIVULGACOES_TEC("
			mSQL = mSQL & "CodPessoa,"
			mSQL = mSQL & "NroSequencial,"
			mSQL = mSQL & "Titulo,"
			mSQL = mSQL & "Status,"
			mSQL = mSQL & "Descricao,Descricao1,Descricao2,Descricao3,Descricao4,Descricao5)"

			mSQL = mSQL & " VALUES ("
			mSQL = mSQL & "%" & mCodPessoa & ","
			mSQL = mSQL & "%" & mNroSequencial & ","
			mSQL = mSQL & "$[" & mTitulo & "],"
			mSQL = mSQL & "%" & mStatus & ","
			mSQL = mSQL & "$[" & mDescricao & "],"
			mSQL = mSQL & "$[" & mDescricao1 & "],"
			mSQL = mSQL & "$[" & mDescricao2 & "],"
			mSQL = mSQL & "$[" & mDescricao3 & "],"
			mSQL = mSQL & "$[" & mDescricao4 & "],"
			mSQL = mSQL & "$[" & mDescricao5 & "])"

		ElseIf pModo = 0 Then
			mSQL = "UPDATE CST_DIVULGACOES_TEC SET "
			mSQL = mSQL & "Titulo =$[" & mTitulo & "],"
			mSQL = mSQL & "Status =%" & mStatus & ","
			mSQL = mSQL & "Descricao =$[" & mDescricao & "],"
			mSQL = mSQL & "Descricao1 =$[" & mDescricao1 & "],"
			mSQL = mSQL & "Descricao2 =$[" & mDescricao2 & "],"
			mSQL = mSQL & "Descricao3 =$[" & mDescricao3 & "],"
			mSQL = mSQL & "Descricao4 =$[" & mDescricao4 & "],"
			mSQL = mSQL & "Descricao5 =$[" & mDescricao5 & "]"

			mSQL = mSQL & " WHERE "

			mSQL = mSQL & " CodPessoa = %" & mCodPessoa
			mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial
		End If

		With oSQL
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Salva", 0)

				mRetorno = 2
				Exit Sub
			End If
		End With

		mRetorno = 0

TrataSaidaSub:

		Exit Sub

TrataErro:

		' When the error dialog answers 4, Resume retries the statement that failed; any other
		' answer ends with Retorno 2.
		Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)
			Case 4
				Resume
		End Select

		mRetorno = 2

		Resume TrataSaidaSub

	End Sub

	Public Function CalcNroRegs() As Integer

		On Error GoTo TrataErro

		Dim mSQL As String
		mSQL = ""

		If mTipoBanco = -1 Then
			oErr.CR_ExibeErros(1020, "", vbCritical, "Método: CalcNroRegs", 1)

			Exit Function
		End If

		mSQL = "SELECT COUNT(*) AS C "
		With oSQL
			If Not .CR_Traduz(mSQL, False) Then
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: CalcNroRegs", 0)

				Exit Function
			End If
		End With

TrataSaidaFuncao:

		Exit Function

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: CalcNroRegs", 0)

		CalcNroRegs = 0

		Resume TrataSaidaFuncao

	End Function

	''' <summary>
	''' Copies the current row of mDset into the fields; null numbers become 0 and null texts become
	''' an empty string, so properties never hold DBNull.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo TrataErro

		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If

		If IsDBNull(mDset.Fields("CodPessoa").Value) Then
			mCodPessoa = 0
		Else
			mCodPessoa = mDset.Fields("CodPessoa").Value
		End If

		If IsDBNull(mDset.Fields("NroSequencial").Value) Then
			mNroSequencial = 0
		Else
			mNroSequencial = mDset.Fields("NroSequencial").Value
		End If

		If IsDBNull(mDset.Fields("Titulo").Value) Then
			mTitulo = ""
		Else
			mTitulo = mDset.Fields("Titulo").Value
		End If

		If IsDBNull(mDset.Fields("Status").Value) Then
			mStatus = 0
		Else
			mStatus = mDset.Fields("Status").Value
		End If

		If IsDBNull(mDset.Fields("Descricao").Value) Then
			mDescricao = ""
		Else
			mDescricao = mDset.Fields("Descricao").Value
		End If

		If IsDBNull(mDset.Fields("Descricao1").Value) Then
			mDescricao1 = ""
		Else
			mDescricao1 = mDset.Fields("Descricao1").Value
		End If

		If IsDBNull(mDset.Fields("Descricao2").Value) Then
			mDescricao2 = ""
		Else
			mDescricao2 = mDset.Fields("Descricao2").Value
		End If

		If IsDBNull(mDset.Fields("Descricao3").Value) Then
			mDescricao3 = ""
		Else
			mDescricao3 = mDset.Fields("Descricao3").Value
		End If

		If IsDBNull(mDset.Fields("Descricao4").Value) Then
			mDescricao4 = ""
		Else
			mDescricao4 = mDset.Fields("Descricao4").Value
		End If

		If IsDBNull(mDset.Fields("Descricao5").Value) Then
			mDescricao5 = ""
		Else
			mDescricao5 = mDset.Fields("Descricao5").Value
		End If

		mRetorno = 0

		Exit Sub

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)

		mRetorno = 2
	End Sub

	''' <summary>
	''' Deletes the row of the current key without checking that it exists; since a DELETE matching
	''' nothing raises no error, Retorno is 0 in that case too.
	''' </summary>
	Public Sub Exclui()

		On Error GoTo TrataErro

		Dim mSQL As String
		mSQL = "DELETE FROM CST_DIVULGACOES_TEC"

		mSQL = mSQL & " WHERE "

		mSQL = mSQL & " CodPessoa = %" & mCodPessoa
		mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial

		With oSQL
			If .CR_Traduz(mSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)

				mRetorno = 2
				Exit Sub
			End If
		End With

		mRetorno = 0

TrataSaidaSub:

		Exit Sub

TrataErro:

		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)

		mRetorno = 2

		Resume TrataSaidaSub

	End Sub

	''' <summary>
	''' Moves to the next row of the set from MontaSet and loads it, or sets Retorno 1 at the end.
	''' Errors are ignored here, so a failure inside it can leave Retorno unchanged.
	''' </summary>
	Public Sub LeProximo()

		On Error Resume Next

		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If

		mDset.MoveNext()

		If mDset.EOF Then

			mRetorno = 1

			Exit Sub

		Else

			Call sMoveDados()

		End If

	End Sub

	Private Sub Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Drops only the recordset reference; the connection stays with its owner.
	''' </summary>
	Private Sub Class_Terminate_VB6()

		On Error Resume Next

		mDset = Nothing

	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub

	''' <summary>
	''' Runs the cleanup once and tells the garbage collector that no finalizer run is needed.
	''' </summary>
	Public Sub Dispose() Implements System.IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
