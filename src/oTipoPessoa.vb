' Maps rows of TIPO_PESSOA, whose columns carry a tpp prefix, onto Private members over a
' caller-supplied ADO connection. MontaSet loads the first row, either for one key or for all rows
' ordered by code, and LeProximo steps forward; both copy values through sMoveDados. Salva checks
' for the key itself and then inserts or updates, while SalvaEsp updates only tppCodEspAgrupMatr
' on an existing row. CodCustom controls whether tppCodEspAgrupMatr is read and written, so it
' must be set before MontaSet or Salva. Results come back through Retorno with the same codes as
' the other wrappers: 0, 1, 2, 15 and 45.
Option Strict Off
Option Explicit On
Imports ADODB
Imports CR77Lib
Imports VBLibrary.VB6Methods
Friend Class oTipoPessoa
	Implements System.IDisposable
	''' <summary>
	''' The caller owns this connection; nothing in this class closes it.
	''' </summary>
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	Private mvarRetorno As Short
	''' <summary>
	''' When True, all rows are listed; when False, the query filters on mtppCodTipoPessoa. Setting
	''' BD turns it on, so SetTotal = False must come after BD.
	''' </summary>
	Private mvarSetTotal As Boolean
	'
	Private mtppCodTipoPessoa As String
	Private mtppDenominacao As String
	Private mtppTipoFisJur As Short
	Private mtppPesFisCadastro As Short
	Private mtppCodAgrupMatr As String
	Private mtppCodRetencao As String
	Private mtppReserva As String
    Private mtppCodEspAgrupMatr As String
    ''' <summary>
    ''' This is compared against the literal in Salva and sMoveDados to include or skip
    ''' tppCodEspAgrupMatr.
    ''' </summary>
    Private mtppCodCustom As String
	'
    Public Property CodEspAgrupMatr() As String
        Get
            CodEspAgrupMatr = mtppCodEspAgrupMatr
        End Get
        Set(ByVal Value As String)
            mtppCodEspAgrupMatr = Value
        End Set
    End Property
	Public Property CodTipoPessoa() As String
		Get
			CodTipoPessoa = mtppCodTipoPessoa
		End Get
		Set(ByVal Value As String)
			mtppCodTipoPessoa = Value
		End Set
	End Property
	Public Property Denominacao() As String
		Get
			Denominacao = mtppDenominacao
		End Get
		Set(ByVal Value As String)
			mtppDenominacao = Value
		End Set
	End Property
	Public Property TipoFisJur() As Short
		Get
			TipoFisJur = mtppTipoFisJur
		End Get
		Set(ByVal Value As Short)
			mtppTipoFisJur = Value
		End Set
	End Property
	Public Property PesFisCadastro() As Short
		Get
			PesFisCadastro = mtppPesFisCadastro
		End Get
		Set(ByVal Value As Short)
			mtppPesFisCadastro = Value
		End Set
	End Property
	Public Property CodAgrupMatr() As String
		Get
			CodAgrupMatr = mtppCodAgrupMatr
		End Get
		Set(ByVal Value As String)
			mtppCodAgrupMatr = Value
		End Set
	End Property
	Public Property CodRetencao() As String
		Get
			CodRetencao = mtppCodRetencao
		End Get
		Set(ByVal Value As String)
			mtppCodRetencao = Value
		End Set
	End Property
	Public Property Reserva() As String
		Get
			Reserva = mtppReserva
		End Get
		Set(ByVal Value As String)
			mtppReserva = Value
		End Set
	End Property
	'
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			mvarSetTotal = True
		End Set
	End Property
	Public WriteOnly Property CodCustom As String
		Set(value As String)
			mtppCodCustom = value
		End Set
	End Property
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	Public WriteOnly Property SetTotal() As Boolean
		Set(ByVal Value As Boolean)
			mvarSetTotal = Value
		End Set
	End Property
	''' <summary>
	''' The connection is checked before On Error is armed, so a missing connection produces a
	''' message box and 2 rather than going to TrataErro.
	''' </summary>
	Public Sub MontaSet()
		Dim sSQL As String
		sSQL = ""
		'
		If mvarCn Is Nothing Then
            MsgBox6("oTipoPessoa:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		'
        On Error GoTo TrataErro
		'
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If
		'
		sSQL = "SELECT * FROM TIPO_PESSOA"
		'
		If Not mvarSetTotal Then
			' Single quotes are doubled so that a code like ab'c goes out as 'ab''c'.
			sSQL = sSQL & " WHERE tppCodTipoPessoa = '" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
		Else
			sSQL = sSQL & " ORDER BY tppCodTipoPessoa"
		End If
		'
        mvarDset = mvarCn.Execute(sSQL, , ADODB.CursorTypeEnum.adOpenForwardOnly)
		'
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If
		Exit Sub
		''''''''''''''''''''''''''''''''''
TrataErro: 
		'
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		'
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Unlike the pattern that uses BuscaChave, this method runs its own existence query. pModo 1
	''' means insert and any other value means update.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		' ************************************************
		' ROTINA USADA PARA INCLUSAO E ALTERACAO DA TABELA
		' ************************************************
		Dim sSQL As String
		Dim lModo As Short
		Dim rsDS As ADODB.Recordset
		'
		sSQL = ""
		'
        On Error GoTo TrataErro
		'
		' SE EXISTE OU NAO
		sSQL = "SELECT * FROM TIPO_PESSOA"
		sSQL = sSQL & " WHERE "
		sSQL = sSQL & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
        rsDS = mvarCn.Execute(sSQL, , ADODB.CursorTypeEnum.adOpenForwardOnly)
        ' For example, a missing key with pModo 1 inserts, a missing key with 0 gives 45, an
        ' existing key with 1 gives 15, and an existing key with 0 updates.
        If rsDS.EOF Then
            If pModo = 1 Then
                lModo = 1
            Else
                mvarRetorno = 45
                GoTo CleanUp
            End If
        Else
            ' CHAVE EXISTE
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo CleanUp
            Else
                lModo = 0
            End If
        End If
		'
		If lModo = 1 Then 'INCLUSAO
			' The INSERT never includes tppCodEspAgrupMatr; SalvaEsp writes that column on its
			' own.
			sSQL = "INSERT INTO TIPO_PESSOA("
			sSQL = sSQL & " tppCodTipoPessoa,"
			sSQL = sSQL & " tppDenominacao,"
			sSQL = sSQL & " tppTipoFisJur,"
			sSQL = sSQL & " tppPesFisCadastro,"
			sSQL = sSQL & " tppCodAgrupMatr,"
			sSQL = sSQL & " tppCodRetencao,"
			sSQL = sSQL & "tppReserva)"
			sSQL = sSQL & " VALUES ("
			sSQL = sSQL & "'" & Replace(mtppCodTipoPessoa, "'", "''") & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mtppDenominacao) & "',"
			' Numeric fields go in unquoted through CStr, so a TipoFisJur of 2 becomes ",2,".
			sSQL = sSQL & CStr(mtppTipoFisJur) & ","
			sSQL = sSQL & CStr(mtppPesFisCadastro) & ","
			sSQL = sSQL & "'" & Replace(mtppCodAgrupMatr, "'", "''") & "',"
			sSQL = sSQL & "'" & Replace(mtppCodRetencao, "'", "''") & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mtppReserva) & "')"
		Else 'ALTERACAO
			sSQL = "UPDATE TIPO_PESSOA SET "
            sSQL = sSQL & "tppDenominacao ='" & oLib.CR_fCheckTexto(mtppDenominacao) & "',"
			sSQL = sSQL & "tppTipoFisJur = " & CStr(mtppTipoFisJur) & ","
			sSQL = sSQL & "tppPesFisCadastro = " & CStr(mtppPesFisCadastro) & ","
			sSQL = sSQL & "tppCodAgrupMatr ='" & Replace(mtppCodAgrupMatr, "'", "''") & "',"
			sSQL = sSQL & "tppCodRetencao ='" & Replace(mtppCodRetencao, "'", "''") & "',"
			' CST0007 - somente este cliente possui este campo
			If Not mtppCodCustom = "CST0007" Then
				' Without the custom code the SET list ends at tppReserva with no comma; with it,
				' a comma is added and then tppCodEspAgrupMatr, so both forms stay valid SQL.
				sSQL = sSQL & "tppReserva ='" & oLib.CR_fCheckTexto(mtppReserva) & "'"
			Else
                sSQL = sSQL & "tppReserva ='" & oLib.CR_fCheckTexto(mtppReserva) & "',"
                sSQL = sSQL & "tppCodEspAgrupMatr ='" & Replace(mtppCodEspAgrupMatr, "'", "''") & "'"
			End If
			' CHAVE
			sSQL = sSQL & " WHERE "
			sSQL = sSQL & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
		End If
		'
		mvarCn.Execute(sSQL)
		'
		mvarRetorno = 0
		'
CleanUp: 
		' rsDS is still Nothing when the SELECT itself failed, and this check keeps CleanUp from
		' raising. The 15 and 45 exits also pass through here so the lookup recordset is closed.
		If Not rsDS Is Nothing Then
            rsDS.Close()
		End If
		rsDS = Nothing
		Exit Sub
TrataErro: 
        ' Every error ends in 2 with no retry, unlike SalvaEsp.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume CleanUp
	End Sub
    ''' <summary>
    ''' Writes only tppCodEspAgrupMatr for an existing key, whatever CodCustom holds, and sets
    ''' Retorno to 45 when the key is missing.
    ''' </summary>
    Public Sub SalvaEsp()
        ' ************************************************
        ' ROTINA USADA PARA INCLUSAO E ALTERACAO DA TABELA
        ' ************************************************
        Dim sSQL As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo TrataErro

' The handler comes back here when CR_TrataErros returns 4, which reruns the existence check
' and then the update.
Retry:
        ' SE EXISTE OU NAO
        sSQL = "SELECT * FROM TIPO_PESSOA"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
        rs = mvarCn.Execute(sSQL, ADODB.CursorTypeEnum.adOpenForwardOnly)
        If rs.EOF Then
            mvarRetorno = 45
            GoTo CleanUp
        End If

        sSQL = "UPDATE TIPO_PESSOA SET "
        sSQL = sSQL & "tppCodEspAgrupMatr ='" & Replace(mtppCodEspAgrupMatr, "'", "''") & "'"
        ' CHAVE
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " tppCodTipoPessoa ='" & Replace(mtppCodTipoPessoa, "'", "''") & "'"

        mvarCn.Execute(sSQL)

        mvarRetorno = 0

CleanUp:

        If Not rs Is Nothing Then
            rs.Close()
        End If

        rs = Nothing

        Exit Sub

TrataErro:
        ' Any result other than 4 ends with 2 and closes rs through CleanUp.
        If (oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4) Then
            Resume Retry
        Else
            mvarRetorno = 2
            Resume CleanUp
        End If

    End Sub

	''' <summary>
	''' The first five columns are assigned without Null checks, and the remaining ones map Null to
	''' an empty string.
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
		mtppCodTipoPessoa = CStr(mvarDset.Fields("tppCodTipoPessoa").Value)
		mtppDenominacao = mvarDset.Fields("tppDenominacao").Value
		mtppTipoFisJur = mvarDset.Fields("tppTipoFisJur").Value
		mtppPesFisCadastro = mvarDset.Fields("tppPesFisCadastro").Value
		mtppCodAgrupMatr = mvarDset.Fields("tppCodAgrupMatr").Value
		If IsDbNull(mvarDset.Fields("tppCodRetencao").Value) Then
			mtppCodRetencao = ""
		Else
			mtppCodRetencao = CStr(mvarDset.Fields("tppCodRetencao").Value)
		End If
		If IsDbNull(mvarDset.Fields("tppReserva").Value) Then
			mtppReserva = ""
		Else
			mtppReserva = CStr(mvarDset.Fields("tppReserva").Value)
		End If
		' CST0007 - somente este cliente possui este campo
		If mtppCodCustom = "CST0007" Then
			' The column is read only for the custom code and is cleared otherwise, so queries for
			' other values of CodCustom never touch it.
			If IsDbNull(mvarDset.Fields("tppCodEspAgrupMatr").Value) Then
				mtppCodEspAgrupMatr = ""
			Else
				mtppCodEspAgrupMatr = mvarDset.Fields("tppCodEspAgrupMatr").Value
			End If
		Else
			mtppCodEspAgrupMatr = ""
		End If
		mvarRetorno = 0
		Exit Sub
		''''''''''''''''''''''''''''''''
TrataErro: 
		Dim Resultado As Short
        Resultado = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		' A result of 5 resumes at the statement after the one that failed. That member keeps its
		' previous value, and Retorno still ends at 0 if nothing else fails.
		If Resultado = 5 Then Resume Next
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Deletes by code with no connection check, and returns 0 even when no row matched.
	''' </summary>
	Public Sub Exclui()
		Dim sSQL As String
		'
		sSQL = ""
		'
		On Error GoTo TrataErro
		'
		sSQL = "DELETE FROM TIPO_PESSOA"
		sSQL = sSQL & " WHERE tppCodTipoPessoa = '" & Replace(mtppCodTipoPessoa, "'", "''") & "'"
		mvarCn.Execute(sSQL)
		mvarRetorno = 0
		Exit Sub
		''''''''''''''''''''''''''''''''
TrataErro: 
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub
	''' <summary>
	''' Errors are swallowed here; callers loop until Retorno becomes 1.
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
	'    
	Private Sub Class_Initialize_VB6()
	End Sub
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		' Close runs without a state check, and On Error Resume Next absorbs the error raised for
		' an already-closed recordset.
		If Not mvarDset Is Nothing Then
            mvarDset.Close()
		End If
		mvarDset = Nothing
	End Sub
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mtppCodTipoPessoa = ""
        mtppDenominacao = ""
        mtppCodAgrupMatr = ""
        mtppCodRetencao = ""
        mtppReserva = ""
        mtppCodEspAgrupMatr = ""
        mtppCodCustom = ""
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
        ' The disposing flag is unused, and the connection is left open.
        Me.Class_Terminate_VB6()
    End Sub
    '
End Class
