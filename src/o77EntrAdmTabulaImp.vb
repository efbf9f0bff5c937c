' Holds one row's worth of values for table CRL_ENTRADM_TABIMP and writes it through an ADO
' connection supplied in BD. The caller fills the properties, then calls Inclui to insert the row,
' or Exclui to delete every row of the station number held in NroEstacao. Both methods build a
' literal SQL string from the fields and run it on the shared connection. Neither method raises
' errors to the caller: errors go to CR_TrataErros, and the outcome is read afterwards through
' Retorno (0 success, 2 error).
Option Strict Off
Option Explicit On
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Friend Class o77EntrAdmTabulaImp
	Implements IDisposable


	' Propriedades Locais para controle da Classe

	Private mvarChaveExiste As Boolean
	Private mvarBuscaChave As Boolean
	Private mvarCn As ADODB.Connection
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status exposed through Retorno; it is 0 before any call, and Inclui and Exclui overwrite it
	''' with 0 on success or 2 after their error handlers run.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	Private mvarTipoBanco As Short

	' Propriedades Locais deste objeto

	Private metiNroEstacao As Integer
	Private metiCodEmpresa As String
	Private metiCodRelatorio As String
	Private metiTipoQuebraRelatorio As Short
	Private metiTipoQuebraLotacao As Short
	Private metiNroFilial As Short
	Private metiCodLotacao As String
	Private metiCompetencia As Integer
	Private metiCodPessoa As Integer
	Private metiTipo As Short
	Private metiNroQuestao As Short
	Private metiNroColunaResp As Short
	Private metiCodQuestao As Short
	Private metiTituloColuna As String
	Private metiFreqResposta As Short
	Private metiPercentual As Single
	Private metiTotalRespostas As Short
	Private metiTextoResposta1 As String
	Private metiTextoResposta2 As String
	Private metiTextoResposta3 As String
	Private metiTextoResposta4 As String
	Private metiTextoResposta5 As String
	Private metiTextoResposta6 As String
	''' <summary>
	''' Can only be written, through NroOrdem; its only reader is Inclui, which sends it as the last
	''' value of the INSERT.
	''' </summary>
	Private metiNroOrdem As Short

	' Métodos Públicos

	Public Property NroEstacao() As Integer
		Get
			NroEstacao = metiNroEstacao
		End Get
		Set(ByVal Value As Integer)
			metiNroEstacao = Value
		End Set
	End Property


	Public Property NroFilial() As Short
		Get
			NroFilial = metiNroFilial
		End Get
		Set(ByVal Value As Short)
			metiNroFilial = Value
		End Set
	End Property


	Public Property CodEmpresa() As String
		Get
			CodEmpresa = metiCodEmpresa
		End Get
		Set(ByVal Value As String)
			metiCodEmpresa = Value
		End Set
	End Property


	Public Property CodRelatorio() As String
		Get
			CodRelatorio = metiCodRelatorio
		End Get
		Set(ByVal Value As String)
			metiCodRelatorio = Value
		End Set
	End Property


	Public Property TipoQuebraRelatorio() As Short
		Get
			TipoQuebraRelatorio = metiTipoQuebraRelatorio
		End Get
		Set(ByVal Value As Short)
			metiTipoQuebraRelatorio = Value
		End Set
	End Property


	Public Property TipoQuebraLotacao() As Short
		Get
			TipoQuebraLotacao = metiTipoQuebraLotacao
		End Get
		Set(ByVal Value As Short)
			metiTipoQuebraLotacao = Value
		End Set
	End Property

	Public Property CodLotacao() As String
		Get
			CodLotacao = metiCodLotacao
		End Get
		Set(ByVal Value As String)
			metiCodLotacao = Value
		End Set
	End Property


	Public Property Competencia() As Integer
		Get
			Competencia = metiCompetencia
		End Get
		Set(ByVal Value As Integer)
			metiCompetencia = Value
		End Set
	End Property


	Public Property CodPessoa() As Integer
		Get
			CodPessoa = metiCodPessoa
		End Get
		Set(ByVal Value As Integer)
			metiCodPessoa = Value
		End Set
	End Property

	Public Property Tipo() As Short
		Get
			Tipo = metiTipo
		End Get
		Set(ByVal Value As Short)
			metiTipo = Value
		End Set
	End Property

	Public Property NroQuestao() As Short
		Get
			NroQuestao = metiNroQuestao
		End Get
		Set(ByVal Value As Short)
			metiNroQuestao = Value
		End Set
	End Property

	Public Property NroColunaResp() As Short
		Get
			NroColunaResp = metiNroColunaResp
		End Get
		Set(ByVal Value As Short)
			metiNroColunaResp = Value
		End Set
	End Property

	Public Property CodQuestao() As Short
		Get
			CodQuestao = metiCodQuestao
		End Get
		Set(ByVal Value As Short)
			metiCodQuestao = Value
		End Set
	End Property

	Public Property TituloColuna() As String
		Get
			TituloColuna = metiTituloColuna
		End Get
		Set(ByVal Value As String)
			metiTituloColuna = Value
		End Set
	End Property

	Public WriteOnly Property NroOrdem() As Short
		Set(ByVal Value As Short)
			metiNroOrdem = Value
		End Set
	End Property

	Public Property FreqResposta() As Short
		Get
			FreqResposta = metiFreqResposta
		End Get
		Set(ByVal Value As Short)
			metiFreqResposta = Value
		End Set
	End Property

	Public Property Percentual() As Single
		Get
			Percentual = metiPercentual
		End Get
		Set(ByVal Value As Single)
			metiPercentual = Value
		End Set
	End Property

	Public Property TotalRespostas() As Short
		Get
			TotalRespostas = metiTotalRespostas
		End Get
		Set(ByVal Value As Short)
			metiTotalRespostas = Value
		End Set
	End Property


	Public Property TextoResposta1() As String
		Get
			TextoResposta1 = metiTextoResposta1
		End Get
		Set(ByVal Value As String)
			metiTextoResposta1 = Value
		End Set
	End Property

	Public Property TextoResposta2() As String
		Get
			TextoResposta2 = metiTextoResposta2
		End Get
		Set(ByVal Value As String)
			metiTextoResposta2 = Value
		End Set
	End Property

	Public Property TextoResposta3() As String
		Get
			TextoResposta3 = metiTextoResposta3
		End Get
		Set(ByVal Value As String)
			metiTextoResposta3 = Value
		End Set
	End Property

	Public Property TextoResposta4() As String
		Get
			TextoResposta4 = metiTextoResposta4
		End Get
		Set(ByVal Value As String)
			metiTextoResposta4 = Value
		End Set
	End Property

	Public Property TextoResposta5() As String
		Get
			TextoResposta5 = metiTextoResposta5
		End Get
		Set(ByVal Value As String)
			metiTextoResposta5 = Value
		End Set
	End Property


	Public Property TextoResposta6() As String
		Get
			TextoResposta6 = metiTextoResposta6
		End Get
		Set(ByVal Value As String)
			metiTextoResposta6 = Value
		End Set
	End Property

	''' <summary>
	''' Both Inclui and Exclui execute on this connection, so it must be assigned before either is
	''' called.
	''' </summary>
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection also switches mvarTotalSet on, so a later TotalSet assignment
			' must come after BD to take effect.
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
	''' Builds one INSERT from all twenty-four fields and runs it; on success Retorno is 0, on any
	''' error CR_TrataErros is called and Retorno becomes 2, with no row written.
	''' </summary>
	Public Sub Inclui()

		Dim s As String = ""

		On Error GoTo Erro_Inclui

		s = "INSERT INTO CRL_ENTRADM_TABIMP("
		s = s & "etiNroEstacao,"
		s = s & "etiCodEmpresa,"
		s = s & "etiCodRelatorio,"
		s = s & "etiTipoQuebraRelatorio,"
		s = s & "etiTipoQuebraLotacao,"
		s = s & "etiNroFilial,"
		s = s & "etiCodLotacao,"
		s = s & "etiCodPessoa,"
		s = s & "etiCompetencia,"
		s = s & "etiTipo,"
		s = s & "etiNroQuestao,"
		s = s & "etiNroColunaResp,"
		s = s & "etiCodQuestao,"
		s = s & "etiTituloColuna,"
		s = s & "etiFreqResposta,"
		s = s & "etiPercentual,"
		s = s & "etiTotalRespostas,"
		s = s & "etiTextoResposta1,"
		s = s & "etiTextoResposta2,"
		s = s & "etiTextoResposta3,"
		s = s & "etiTextoResposta4,"
		s = s & "etiTextoResposta5,"
		s = s & "etiTextoResposta6,"
		' The column list and the VALUES list are matched by position, so both must change
		' together; note that etiCodPessoa comes before etiCompetencia in each.
		s = s & "etiNroOrdem)"

		s = s & " VALUES ("
		s = s & metiNroEstacao & ","
		' Doubling apostrophes keeps the text inside its quotes, e.g. a code D'A becomes 'D''A' in
		' the statement.
		s = s & "'" & Replace(metiCodEmpresa, "'", "''") & "',"
		s = s & "'" & Replace(metiCodRelatorio, "'", "''") & "',"
		s = s & CStr(metiTipoQuebraRelatorio) & ","
		s = s & CStr(metiTipoQuebraLotacao) & ","
		s = s & CStr(metiNroFilial) & ","
		s = s & "'" & Replace(metiCodLotacao, "'", "''") & "',"
		s = s & CStr(metiCodPessoa) & ","
		s = s & CStr(metiCompetencia) & ","
		s = s & CStr(metiTipo) & ","
		s = s & CStr(metiNroQuestao) & ","
		s = s & CStr(metiNroColunaResp) & ","
		s = s & CStr(metiCodQuestao) & ","
		s = s & "'" & Replace(metiTituloColuna, "'", "''") & "',"
		s = s & CStr(metiFreqResposta) & ","
		' The percentage goes through CR_DesformatVlr after CStr and is embedded without quotes,
		' so whatever string CR_DesformatVlr returns must be a valid numeric literal for the
		' database.
		s = s & CR_DesformatVlr(CStr(metiPercentual)) & ","
		s = s & CStr(metiTotalRespostas) & ","
		' The six answer texts are passed through CR_fCheckTexto, not the Replace used for the
		' four text fields above, before being placed between quotes.
		s = s & "'" & CR_fCheckTexto(metiTextoResposta1) & "',"
		s = s & "'" & CR_fCheckTexto(metiTextoResposta2) & "',"
		s = s & "'" & CR_fCheckTexto(metiTextoResposta3) & "',"
		s = s & "'" & CR_fCheckTexto(metiTextoResposta4) & "',"
		s = s & "'" & CR_fCheckTexto(metiTextoResposta5) & "',"
		s = s & "'" & CR_fCheckTexto(metiTextoResposta6) & "',"
		s = s & CStr(metiNroOrdem) & ")"

		' If BD was never assigned, mvarCn is Nothing and this call fails, which lands in
		' Erro_Inclui and leaves Retorno at 2.
		mvarCn.Execute(s)

		mvarRetorno = 0

MiProc:

		Exit Sub

Erro_Inclui:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Inclui")
		mvarRetorno = 2
		' Resuming at MiProc clears the error state before the Sub exits.
		Resume MiProc

	End Sub

	Public Sub Exclui()

		Dim s As String = ""

		On Error GoTo Erro_Exclui

		' The filter uses only the station number, so every row of that station is deleted
		' regardless of report, company or question values.
		s = "DELETE FROM CRL_ENTRADM_TABIMP WHERE etiNroEstacao = " & metiNroEstacao

		mvarCn.Execute(s)

		mvarRetorno = 0

		Exit Sub

Erro_Exclui:

		Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		' There is no Resume here; after setting the status the handler simply reaches End Sub.
		mvarRetorno = 2

	End Sub


	' Métodos Locais de controle da Classe

	Private Sub Class_Initialize_VB6()

	End Sub

	''' <summary>
	''' Releases the recordset if one is open; errors on Close are ignored so the reference is
	''' always cleared.
	''' </summary>
	Private Sub Class_Terminate_VB6()

		On Error Resume Next

		' 'Fecha Dset

		If mvarDset IsNot Nothing Then
			mvarDset.Close()
		End If

		mvarDset = Nothing

	End Sub
	''' <summary>
	''' Text fields start as empty strings so that each quoted value built in Inclui has a string to
	''' work on even when its property was never set.
	''' </summary>
	Public Sub New()
		MyBase.New()

		mvarChaveExiste = False
		mvarBuscaChave = False
		mvarCn = Nothing
		mvarDset = Nothing
		mvarTipoBanco = -1

		' 'Designando valores Default

		metiCodEmpresa = ""
		metiCodRelatorio = ""
		metiCodLotacao = ""
		metiTituloColuna = ""
		metiTextoResposta1 = ""
		metiTextoResposta2 = ""
		metiTextoResposta3 = ""
		metiTextoResposta4 = ""
		metiTextoResposta5 = ""
		metiTextoResposta6 = ""

		Class_Initialize_VB6()
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not consulted; every Dispose call runs the same cleanup.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
