' Wraps the RES_CARGO_SELECAO table over an ADO connection that the caller supplies, and moves
' rows in and out of the Private members with SQL built as literal text. MontaSet runs a query and
' loads its first row into the members, and LeProximo then steps forward through the rest; both
' copy values through sMoveDados. Salva decides between INSERT and UPDATE from the flags that
' BuscaChave leaves behind, so BuscaChave must run first. MontaSet, Salva, Exclui and LeProximo
' report through Retorno rather than raising: 0 means done, 1 means no row, 2 means error, and
' Salva can also give 15 or 45.
Option Strict Off
Option Explicit On
Imports ADODB
Imports CR77Lib
Friend Class o76CVCargoSelecao
	Implements System.IDisposable
	' local variable(s) to hold property value(s)
	Private mvarChaveExiste As Boolean 'local copy
	Private mvarBuscaChave As Boolean 'local copy
	''' <summary>
	''' The caller owns this connection, and Dispose never closes it.
	''' </summary>
	Private mvarCn As ADODB.Connection 'local copy
	Private mvarDset As ADODB.Recordset 'local copy
	Private mvarRetorno As Short 'local copy
	''' <summary>
	''' When True, MontaSet lists every row ordered by code; when False, it filters on
	''' mCodCargoSelecao.
	''' </summary>
	Private mvarTotalSet As Boolean 'local copy
	Private mvarOrdemSet As Short 'local copy
	''' <summary>
	''' New sets this to CR_BAN_NENHUM, and MontaSet and BuscaChave refuse to run until the caller
	''' assigns a different value.
	''' </summary>
	Private mvarTipoBanco As Short 'local copy
	' property variable(s)
	Private mCodCargoSelecao As String
	Private mDenominacao As String
	Private mCodEmpresa As String
	Private mCodCargo As String
	' propriedades extendidas
	Private mDenominCargo As String
	'
	Public Property CodCargoSelecao() As String
		Get
			CodCargoSelecao = mCodCargoSelecao
		End Get
		Set(ByVal Value As String)
			mCodCargoSelecao = Value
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
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	Public Property CodCargo() As String
		Get
			CodCargo = mCodCargo
		End Get
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	' EXTENDIDAS
	Public ReadOnly Property DenominCargo() As String
		Get
			DenominCargo = mDenominCargo
		End Get
	End Property
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection switches to listing all rows, so a single-key read must set
			' TotalSet = False after BD, not before.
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
	Public Sub MontaSet()
		Dim sSQL As String
        On Error GoTo TrataErro
		'
		sSQL = ""
		' These guards exit with 2 before any SQL is built; error 1002 is shown for a missing
		' connection and 1020 for an unset TipoBanco.
		If mvarCn Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet", 1)
			mvarRetorno = 2
			Exit Sub
		Else
			If mvarTipoBanco = oErr.CRBanco.CR_BAN_NENHUM Then
                Call oErr.CR_ExibeErros(1020, "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet", 1)
				mvarRetorno = 2
				Exit Sub
			End If
		End If
		' The recordset is closed only when it is open, because calling Close on a closed ADO
		' recordset raises an error that would land in TrataErro.
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
		mvarDset = New ADODB.Recordset
		'
		sSQL = "SELECT CS.*,C.Denominacao AS NomeCargo"
        sSQL = sSQL & " FROM RES_CARGO_SELECAO CS, CES_CARGO C"

        ' The join in the WHERE clause keeps only selection rows whose CodEmpresa and CodCargo
        ' match a CES_CARGO row, so rows without such a match never appear here.
        sSQL = sSQL & " WHERE  CS.CodEmpresa=C.CodEmpresa"
        sSQL = sSQL & " AND  CS.CodCargo=C.CodCargo"

		If Not mvarTotalSet Then
			' Single quotes are doubled so that a code like ab'c goes out as 'ab''c' and stays
			' inside the literal.
			sSQL = sSQL & " AND CodCargoSelecao ='" & Replace(mCodCargoSelecao, "'", "''") & "'"
		Else
			sSQL = sSQL & " ORDER BY CodCargoSelecao ASC"
		End If
		' The recordset is forward-only, so LeProximo can only advance; rereading from the start
		' takes another MontaSet.
		mvarDset = mvarCn.Execute(sSQL, , ADODB.CursorTypeEnum.adOpenForwardOnly)
		'
		If mvarDset.EOF Then
			' When nothing matches, the result is 1 and the members keep their previous values.
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub
		''''''''''''''''''''''''''''''''
TrataErro: 
		'
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet", 0)
		'
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Looks up only RES_CARGO_SELECAO, with no join, so a key counts as existing even when it has
	''' no CES_CARGO match. The answer is both returned and stored for Salva.
	''' </summary>
	Public Function BuscaChave() As Boolean
		Dim sSQL As String
		Dim Rs As ADODB.Recordset
        On Error GoTo TrataErro
        sSQL = ""
		' This early exit returns False without touching Retorno or the two flags.
		If mvarTipoBanco = oErr.CRBanco.CR_BAN_NENHUM Then
            Call oErr.CR_ExibeErros(1020, "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: BuscaChave", 1)
			Exit Function
		End If
		sSQL = "SELECT * FROM RES_CARGO_SELECAO"
		sSQL = sSQL & " WHERE CodCargoSelecao ='" & Replace(mCodCargoSelecao, "'", "''") & "'"
		Rs = mvarCn.Execute(sSQL, , ADODB.CursorTypeEnum.adOpenForwardOnly)
		'
		If Rs.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		Rs.Close()
		' The flag is set only after a lookup completes, so Salva can tell a failed lookup from a
		' missing key.
		mvarBuscaChave = True
Sair:
		Exit Function
		''''''''''''''''''''''''''''''''
TrataErro: 
		'
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: BuscaChave", 0)
		'
		mvarBuscaChave = False
		BuscaChave = False
		Resume Sair
	End Function
	Public Sub Salva(ByVal pModo As Short)
		' ************************************************
		' ROTINA USADA PARA INCLUSAO E ALTERACAO DA TABELA
		' ************************************************
		Dim sSQL As String
		Dim lModo As Short
		'
		On Error GoTo TrataErro
		sSQL = ""
		'
		' verifica se a chave já foi buscada uma vez
		If Not mvarBuscaChave Then
            Call oErr.CR_ExibeErros(1024, "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: Salva", 1)
			mvarRetorno = 2
			Exit Sub
		End If
		'
		If Not mvarChaveExiste Then
			' pModo 1 asks for an insert and any other value asks for an update. For example, key
			' absent with pModo 1 gives an INSERT, absent with 0 gives 45, present with 1 gives
			' 15, and present with 0 gives an UPDATE.
			If pModo = 1 Then
				lModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				lModo = 0
			End If
		End If
		'
Retry:
		' Retry rebuilds the statement from the lModo already chosen, so a retried save repeats
		' the same statement kind without redoing the key lookup.
		If lModo = 1 Then 'INCLUSAO
			sSQL = "INSERT INTO RES_CARGO_SELECAO("
			sSQL = sSQL & "CodCargoSelecao,"
			sSQL = sSQL & "Denominacao,"
			sSQL = sSQL & "CodEmpresa,"
			sSQL = sSQL & "CodCargo)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "'" & Replace(mCodCargoSelecao, "'", "''") & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mDenominacao) & "',"
			sSQL = sSQL & "'" & Replace(mCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & "'" & Replace(mCodCargo, "'", "''") & "')"
		Else 'ALTERACAO
			' Every non-key column is rewritten, and the key appears only in the WHERE clause, so
			' an update cannot change it.
			sSQL = "UPDATE RES_CARGO_SELECAO SET "
            sSQL = sSQL & "Denominacao ='" & oLib.CR_fCheckTexto(mDenominacao) & "',"
			sSQL = sSQL & "CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "',"
			sSQL = sSQL & "CodCargo = '" & Replace(mCodCargo, "'", "''") & "'"
			sSQL = sSQL & " WHERE CodCargoSelecao ='" & Replace(mCodCargoSelecao, "'", "''") & "'"
		End If
		'
        mvarCn.Execute(sSQL)
		'
		mvarRetorno = 0
Sair:
		Exit Sub
		''''''''''''''''''''''''''''''''
TrataErro: 
		'
        If oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: Salva", 0) = 4 Then
            ' ERRO NAO CRITICO
            Resume Retry
        Else
            mvarRetorno = 2
            Resume Sair
        End If
		'
	End Sub
	''' <summary>
	''' Copies the current row into the members and turns Null columns into empty strings. It is
	''' shared by MontaSet and LeProximo, and sets Retorno to 0, 1 or 2.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo TrataErro
		'
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		Else
			If mvarDset.EOF Then
				mvarRetorno = 1
				Exit Sub
			End If
		End If
		'
		If IsDbNull(mvarDset.Fields("CodCargoSelecao").Value) Then
			mCodCargoSelecao = ""
		Else
			mCodCargoSelecao = mvarDset.Fields("CodCargoSelecao").Value
		End If
		If IsDbNull(mvarDset.Fields("Denominacao").Value) Then
			mDenominacao = ""
		Else
			mDenominacao = mvarDset.Fields("Denominacao").Value
		End If
		If IsDbNull(mvarDset.Fields("CodEmpresa").Value) Then
			mCodEmpresa = ""
		Else
			mCodEmpresa = mvarDset.Fields("CodEmpresa").Value
		End If
		If IsDbNull(mvarDset.Fields("CodCargo").Value) Then
			mCodCargo = ""
		Else
			mCodCargo = mvarDset.Fields("CodCargo").Value
		End If
		' Concatenating with "" turns a Null into an empty string without the IsDBNull checks used
		' above.
		mDenominCargo = "" & mvarDset.Fields("NomeCargo").Value
		'
		mvarRetorno = 0
		Exit Sub
		''''''''''''''''''''''''''''''''
TrataErro: 
		'
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MoveDados", 0)
		'
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Deletes by the current code with no lookup first, and an ADO Execute that matches no rows
	''' does not fail, so Retorno is 0 even when nothing was removed.
	''' </summary>
	Public Sub Exclui()
		Dim sSQL As String
		'
		sSQL = ""
		On Error GoTo TrataErro
		sSQL = "DELETE FROM RES_CARGO_SELECAO"
		sSQL = sSQL & " WHERE CodCargoSelecao ='" & Replace(mCodCargoSelecao, "'", "''") & "'"
        mvarCn.Execute(sSQL)
		'
		mvarRetorno = 0
		Exit Sub
		''''''''''''''''''''''''''''''''
TrataErro: 
		'
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: Exclui", 0)
		'
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Errors here are swallowed, so Retorno keeps whatever was last assigned; callers loop until
	''' it becomes 1.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		'
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If
	End Sub
	Private Sub Class_Initialize_VB6()
	End Sub
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		' Only the recordset is released here; the connection from BD stays with the caller.
		If Not mvarDset Is Nothing AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
		mvarDset = Nothing
	End Sub
    Public Sub New()
        MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = oErr.CRBanco.CR_BAN_NENHUM
		mCodCargoSelecao = ""
		mDenominacao = ""
		mCodEmpresa = ""
		mCodCargo = ""
		mDenominCargo = ""
        Class_Initialize_VB6()
    End Sub
    '
    Public Overloads Sub Dispose() _
       Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    '
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is ignored, and both paths just run the terminate routine.
        Me.Class_Terminate_VB6()
    End Sub
    '
End Class
