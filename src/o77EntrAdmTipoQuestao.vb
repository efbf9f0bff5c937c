' Reads and maintains question-type records in CRL_ENTRADM_TPQUESTAO, keyed by etqTipoQuestao,
' together with their column-title rows in CRL_TPQUESTAOADM_TITCOL. MontaSet opens a recordset
' (one key or the whole table) and copies its current row into the fields through sMoveDados;
' LeProximo walks the remaining rows the same way. BuscaChave records whether the current key
' exists, and Salva uses that result with its mode argument to choose between INSERT and UPDATE.
' Callers must set BD and TipoBanco first, and read the outcome from Retorno: 0 success, 1 no row
' or end of set, 2 error, 15 and 45 for refused saves.
Option Strict Off
Option Explicit On
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods
Friend Class o77EntrAdmTipoQuestao
	Implements IDisposable


	' Propriedades Locais para controle da Classe

	Private mvarChaveExiste As Boolean
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status codes written by MontaSet, sMoveDados, LeProximo, Salva and Exclui; BuscaChave,
	''' TotalColunas, ProximoRegistro and AtualizaNroColunas leave it untouched.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	Private mvarTipoBanco As Short

	' Propriedades Locais deste objeto

	Private metqTipoQuestao As Short
	Private metqDenominacao As String
	Private metqTipoResposta As Short
	Private metqNroColunas As Short

	' Métodos Públicos

	Public Property TipoQuestao() As Short
		Get
			TipoQuestao = metqTipoQuestao
		End Get
		Set(ByVal Value As Short)
			metqTipoQuestao = Value
		End Set
	End Property

	Public Property Denominacao() As String
		Get
			Denominacao = metqDenominacao
		End Get
		Set(ByVal Value As String)
			metqDenominacao = Value
		End Set
	End Property

	Public Property TipoResposta() As Short
		Get
			TipoResposta = metqTipoResposta
		End Get
		Set(ByVal Value As Short)
			metqTipoResposta = Value
		End Set
	End Property

	Public Property NroColunas() As Short
		Get
			NroColunas = metqNroColunas
		End Get
		Set(ByVal Value As Short)
			metqNroColunas = Value
		End Set
	End Property

	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Because the setter turns mvarTotalSet on, a caller who wants MontaSet filtered by
			' key must assign TotalSet = False after BD.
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

	''' <summary>
	''' Refuses to run, with a message box and Retorno 2, when BD or TipoBanco is unset; -1 is the
	''' value New gives TipoBanco to mean unset.
	''' </summary>
	Public Sub MontaSet()

		Dim s As String = ""

		If mvarCn Is Nothing Then
			MsgBox6("oEDTipoQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		ElseIf mvarTipoBanco = -1 Then
			MsgBox6("oEDTipoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_MontaSet

		' 'Tratar Set Vazio

		If mvarDset IsNot Nothing Then
			' Any previous set is closed first, so each call restarts reading from the new first
			' row.
			mvarDset.Close()
			mvarDset = Nothing
		End If

		s = "SELECT * FROM CRL_ENTRADM_TPQUESTAO"

		' With TotalSet off only the row with the current etqTipoQuestao is read; with it on every
		' row is read in ascending key order.
		If Not mvarTotalSet Then

			s = s & " WHERE "
			s = s & " etqTipoQuestao = " & metqTipoQuestao
		Else
			s = s & " ORDER BY etqTipoQuestao ASC"
		End If

		mvarDset = mvarCn.Execute(s, , 0)

		' 'Posiciona no 1o.Registro do Set

		If mvarDset.EOF Then
			' An empty result leaves the fields as they were and sets Retorno to 1; otherwise
			' sMoveDados loads the first row and sets Retorno to 0.
			mvarRetorno = 1
			Exit Sub
		End If

		' 'Retorno Sem Erros

		Call sMoveDados()

		Exit Sub

Erro_MontaSet:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2

	End Sub

	''' <summary>
	''' Only TipoBanco is checked here, and when it is unset the function returns False without
	''' touching the two flags that Salva reads.
	''' </summary>
	Public Function BuscaChave() As Boolean

		Dim s As String = ""
		Dim d As ADODB.Recordset

		If mvarTipoBanco = -1 Then
			MsgBox6("oEDTipoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

		On Error GoTo Erro_BuscaChave

		s = "SELECT * FROM CRL_ENTRADM_TPQUESTAO"

		s = s & " WHERE "
		s = s & " etqTipoQuestao = " & metqTipoQuestao

		d = mvarCn.Execute(s, , 0)

		If d.EOF Then

			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If

		' Salva refuses to run until this flag is set; an error below clears it again, so a failed
		' lookup also blocks Salva.
		mvarBuscaChave = True

Fim:

		If d IsNot Nothing Then
			d.Close()
		End If
		d = Nothing

		Exit Function

Erro_BuscaChave:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume Fim

	End Function


	''' <summary>
	''' Answer type 1 always counts as one column without a query; otherwise the result is the
	''' number of title rows for the type, which can be 0 when none exist, 1 when no value comes
	''' back, or -1 after an error.
	''' </summary>
	Public Function TotalColunas() As Short

		Dim s As String = ""
		Dim d As ADODB.Recordset

		If metqTipoResposta = 1 Then
			TotalColunas = 1
			Exit Function
		End If

		On Error GoTo Erro_MontaSet

		s = "SELECT Count(etcNroOrdem) as C FROM CRL_TPQUESTAOADM_TITCOL"
		s = s & " WHERE "
		s = s & " etcTipoQuestao = " & metqTipoQuestao

		d = mvarCn.Execute(s, , 0)

		If d.EOF Then
			TotalColunas = 1
		ElseIf Not IsDBNull(d.Fields("c").Value) Then
			TotalColunas = d.Fields("c").Value
		Else
			TotalColunas = 1
		End If

Fim:

		If d IsNot Nothing Then
			d.Close()
		End If
		d = Nothing

		Exit Function

Erro_MontaSet:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: TotalColunas")
		TotalColunas = -1
		Resume Fim

	End Function

	''' <summary>
	''' Works from its arguments, not from the object's fields, and reports errors only through
	''' CR_TrataErros, leaving Retorno unchanged.
	''' </summary>
	Public Sub AtualizaNroColunas(ByVal pTipo As Short, ByVal pNroColunas As Short)

		Dim s As String = ""

		On Error GoTo Erro_AtualizaNroColunas

		s = "UPDATE CRL_ENTRADM_TPQUESTAO "
		s = s & " SET etqNroColunas = " & pNroColunas
		s = s & " WHERE "
		s = s & " etqTipoQuestao = " & pTipo

		mvarCn.Execute(s)

		Exit Sub

Erro_AtualizaNroColunas:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: AtualizaNroColunas")

	End Sub

	''' <summary>
	''' Gives the highest stored key plus one, e.g. a maximum of 7 yields 8; an empty table makes
	''' Max return Null and the result 1. An error returns -1, and an unset TipoBanco returns 0.
	''' </summary>
	Public Function ProximoRegistro() As Short

		Dim s As String = ""
		Dim d As ADODB.Recordset

		If mvarTipoBanco = -1 Then
			MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
			Exit Function
		End If

		On Error GoTo Erro_ProximoRegistro

		s = "SELECT Max(etqTipoQuestao) as M "
		s = s & " FROM CRL_ENTRADM_TPQUESTAO"

		d = mvarCn.Execute(s, , 0)

		If d.EOF Then
			ProximoRegistro = 1
		ElseIf IsDBNull(d.Fields("M").Value) Then
			ProximoRegistro = 1
		Else
			ProximoRegistro = d.Fields("M").Value + 1
		End If

Fim:

		If d IsNot Nothing Then
			d.Close()
		End If
		d = Nothing

		Exit Function

Erro_ProximoRegistro:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
		ProximoRegistro = -1
		Resume Fim

	End Function


	''' <summary>
	''' Outcome by key state: absent with mode 1 inserts; absent with any other mode gives Retorno
	''' 45; present with mode 1 gives 15; present otherwise updates. The key flags come from the
	''' last BuscaChave and are not refreshed by the write itself.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)

		Dim s As String = ""

		' 'pModo:1-Inclus. e 2-Alter.

		If Not mvarBuscaChave Then
			MsgBox6("oEDTipoQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo Erro_Salva

		Dim inclusao As Boolean

		If Not mvarChaveExiste Then
			If pModo = 1 Then
				inclusao = True
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				inclusao = False
			End If
		End If

		If inclusao Then

			' 'montagem do insert
			s = "INSERT INTO CRL_ENTRADM_TPQUESTAO("
			s = s & "etqTipoQuestao,"
			s = s & "etqDenominacao,"
			s = s & "etqTipoResposta,"
			s = s & "etqNroColunas)"
			s = s & " VALUES ("
			s = s & CStr(metqTipoQuestao) & ","
			s = s & "'" & CR_fCheckTexto(metqDenominacao) & "',"
			s = s & CStr(metqTipoResposta) & ","
			s = s & CStr(metqNroColunas) & ")"

		Else
			' 'montagem do update
			s = "UPDATE CRL_ENTRADM_TPQUESTAO SET "
			s = s & "etqDenominacao='" & CR_fCheckTexto(metqDenominacao) & "',"
			s = s & "etqTipoResposta = " & CStr(metqTipoResposta) & ","
			s = s & "etqNroColunas=" & CStr(metqNroColunas)
			s = s & " WHERE "
			s = s & " etqTipoQuestao = " & metqTipoQuestao
		End If

		' 'Inclui ou Altera o registro.

		mvarCn.Execute(s)

		mvarRetorno = 0

MiProc:

		Exit Sub

Erro_Salva:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume MiProc

	End Sub


	''' <summary>
	''' Null numeric columns become 0; Retorno ends at 1 when there is no current row, 0 after
	''' copying, or 2 on a conversion error.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo Erro_MoveDados

		' 'Retorno Tratado de Erro.

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		ElseIf mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		' 'Mover os campos

		If IsDBNull(mvarDset.Fields("etqTipoQuestao").Value) Then
			metqTipoQuestao = 0
		Else
			metqTipoQuestao = mvarDset.Fields("etqTipoQuestao").Value
		End If

		' Prefixing with "" gives a string even when the column is Null.
		metqDenominacao = "" & mvarDset.Fields("etqDenominacao").Value

		If IsDBNull(mvarDset.Fields("etqTipoResposta").Value) Then
			metqTipoResposta = 0
		Else
			metqTipoResposta = mvarDset.Fields("etqTipoResposta").Value
		End If

		If IsDBNull(mvarDset.Fields("etqNroColunas").Value) OrElse mvarDset.Fields("etqNroColunas").Value < 0 Then
			metqNroColunas = 0
		Else
			' The "0" prefix is concatenated as text and converted back to Short, e.g. 3 becomes
			' "03" and then 3.
			metqNroColunas = 0 & mvarDset.Fields("etqNroColunas").Value
		End If

		' 'Retorno sem Erros

		mvarRetorno = 0

		Exit Sub

Erro_MoveDados:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2

	End Sub

	''' <summary>
	''' Deletes the type row, then its column titles, in two separate statements; if the first fails
	''' the second is skipped, and if the second fails the type row is already gone.
	''' </summary>
	Public Sub Exclui()

		Dim s As String = ""

		On Error GoTo Erro_Exclui

		s = "DELETE FROM CRL_ENTRADM_TPQUESTAO"
		s = s & " WHERE "
		s = s & " etqTipoQuestao = " & metqTipoQuestao

		mvarCn.Execute(s)

		s = "DELETE FROM CRL_TPQUESTAOADM_TITCOL"
		s = s & " WHERE "
		s = s & " etcTipoQuestao = " & metqTipoQuestao

		mvarCn.Execute(s)


		mvarRetorno = 0

		Exit Sub

Erro_Exclui:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2

	End Sub
	''' <summary>
	''' Errors are ignored here; Retorno 1 signals the end of the set, otherwise sMoveDados loads
	''' the new row and sets it.
	''' </summary>
	Public Sub LeProximo()

		On Error Resume Next

		' 'Retorno Tratado de Erro.

		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			' 'Mover o Ponteiro.
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				Call sMoveDados()
			End If
		End If

	End Sub


	' Métodos Locais de controle da Classe

	Private Sub Class_Initialize_VB6()

	End Sub

	''' <summary>
	''' Closes any recordset left by MontaSet, ignoring errors, and always drops the reference.
	''' </summary>
	Private Sub Class_Terminate_VB6()

		On Error Resume Next

		' 'Fecha Dset

		If mvarDset IsNot Nothing Then
			mvarDset.Close()
		End If

		mvarDset = Nothing

	End Sub
	Public Sub New()
		MyBase.New()

		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1

		' 'Designando valores Default

		metqDenominacao = ""

		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' Runs the same cleanup whatever the disposing argument is.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
