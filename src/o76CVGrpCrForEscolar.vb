' Reads and writes rows of the CRL_GRUPO_CURSO_FE table, each one course inside a group, keyed by
' a group code and a course code held in the object's fields. Callers set BDConexao and BDClasse
' and fill the key properties. They then call MontaSet to load the first matching row, joined with
' CRL_GRUPO_FE, and LeProximo to step through the rest; or BuscaChave followed by Salva to insert
' or update; or Exclui to delete. Each statement is built as text with $[...] and % markers,
' passed through CR77Lib.oSQL.CR_Traduz, and the resulting CR_SQLGerado is run on the caller's ADO
' connection. Errors are shown through CR77Lib.oErr.CR_ExibeErros and reported in Retorno rather
' than thrown; BuscaChave reports through its return value instead.
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBRUN = Microsoft.VisualBasic.CompilerServices.Operators
Imports CR77Lib.CR

Imports ADODB


''' <summary>
''' Holds one row's column values in private fields that the properties expose, and implements
''' IDisposable so the open recordset can be closed when the caller is done.
''' </summary>
Friend Class o76CVGrpCrForEscolar
	Implements IDisposable
	Const ctObj As String = "o76CVGrpCrForEscolar"
	''' <summary>
	''' Whether the last completed BuscaChave found a row for the current key pair; Salva uses it to
	''' choose between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean
	''' <summary>
	''' Becomes True only after BuscaChave has run its query to the end; Salva refuses to run while
	''' it is False, so BuscaChave must be called first.
	''' </summary>
	Private mBuscaChave As Boolean
	Private mCnx As ADODB.Connection
	''' <summary>
	''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row
	''' into the fields.
	''' </summary>
	Private mDset As ADODB.Recordset
	''' <summary>
	''' Status of the last MontaSet, Salva, Exclui, LeProximo or row load: 0 is success, 1 is no row
	''' or no further row, 2 is failure.
	''' </summary>
	Private mRetorno As Short
	''' <summary>
	''' When True, MontaSet reads every course of the group, ordered by course code; when False, it
	''' reads only the row that also matches the course code.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1, a value that MontaSet and BuscaChave reject, so BDClasse must store another
	''' value before they are used.
	''' </summary>
	Private mTipoBanco As Short
	'Campos do CRL_GRUPO_CURSO_FE
	Private mcfeCodGrupoFE As String
     Private mcfeCodCursoFE As String
     Private mcfeNomeCurso As String
     Private mcfeEnfase As String
     Private mcfeGrauInstrucao As String
     Private mcfeEntidade As String
     Private mcfeEndRua As String
     Private mcfeEndNumero As String
     Private mcfeEndComplem As String
     Private mcfeEndBairro As String
     Private mcfeEndCidade As String
     Private mcfeEndEstado As String
     Private mcfeEndCEP As String
     Private mcfeTelefone As String
     Private mcfeEmail As String
     Private mcfePais As String
     Private mcfeInstitPublicaPrivada As Short
     Private mcfeTipoInstituicao As String
     Private mcfeObservacao1 As String
     Private mcfeObservacao2 As String
     Private mcfeObservacao3 As String
     Private mcfeObservacao4 As String
     ''' <summary>
     ''' Filled from CRL_GRUPO_FE through the join in MontaSet; no statement in Salva writes it
     ''' back.
     ''' </summary>
     Private mgcfCodNivel As String

     ''' <summary>
     ''' Loaded only by MontaSet and LeProximo; BuscaChave leaves it unchanged, and a value set here
     ''' is not saved by Salva.
     ''' </summary>
     Public Property CodNivel() As String
         Get
             CodNivel = mgcfCodNivel
         End Get
         Set(ByVal Value As String)
             mgcfCodNivel = Value
         End Set
     End Property
	''' <summary>
	''' Group code; together with CodCursoFE it forms the key in every WHERE clause of this class,
	''' and MontaSet filters by it in both modes.
	''' </summary>
	Public Property CodGrupoFE() As String
		Get 
            CodGrupoFE = mcfeCodGrupoFE
		End Get 
		Set(ByVal Value As String)
            mcfeCodGrupoFE = Value
		End Set 
	End Property

    ''' <summary>
    ''' Course code; used by BuscaChave, the UPDATE in Salva and Exclui, but ignored by MontaSet in
    ''' total mode.
    ''' </summary>
    Public Property CodCursoFE() As String
        Get
            CodCursoFE = mcfeCodCursoFE
        End Get
        Set(ByVal Value As String)
            mcfeCodCursoFE = Value
        End Set
    End Property

    Public Property Enfase() As String
        Get
            Enfase = mcfeEnfase
        End Get
        Set(ByVal Value As String)
            mcfeEnfase = Value
        End Set
    End Property

    Public Property GrauInstrucao() As String
        Get
            GrauInstrucao = mcfeGrauInstrucao
        End Get
        Set(ByVal Value As String)
            mcfeGrauInstrucao = Value
        End Set
    End Property

    Public Property NomeCurso() As String
        Get
            NomeCurso = mcfeNomeCurso
        End Get
        Set(ByVal Value As String)
            mcfeNomeCurso = Value
        End Set
    End Property

    Public Property Entidade() As String
        Get
            Entidade = mcfeEntidade
        End Get
        Set(ByVal Value As String)
            mcfeEntidade = Value
        End Set
    End Property

    Public Property EndRua() As String
        Get
            EndRua = mcfeEndRua
        End Get
        Set(ByVal Value As String)
            mcfeEndRua = Value
        End Set
    End Property

    Public Property EndNumero() As String
        Get
            EndNumero = mcfeEndNumero
        End Get
        Set(ByVal Value As String)
            mcfeEndNumero = Value
        End Set
    End Property

    Public Property EndComplem() As String
        Get
            EndComplem = mcfeEndComplem
        End Get
        Set(ByVal Value As String)
            mcfeEndComplem = Value
        End Set
    End Property

    Public Property EndBairro() As String
        Get
            EndBairro = mcfeEndBairro
        End Get
        Set(ByVal Value As String)
            mcfeEndBairro = Value
        End Set
    End Property

    Public Property EndCidade() As String
        Get
            EndCidade = mcfeEndCidade
        End Get
        Set(ByVal Value As String)
            mcfeEndCidade = Value
        End Set
    End Property

    Public Property EndEstado() As String
        Get
            EndEstado = mcfeEndEstado
        End Get
        Set(ByVal Value As String)
            mcfeEndEstado = Value
        End Set
    End Property

    Public Property EndCEP() As String
        Get
            EndCEP = mcfeEndCEP
        End Get
        Set(ByVal Value As String)
            mcfeEndCEP = Value
        End Set
    End Property

    Public Property Telefone() As String
        Get
            Telefone = mcfeTelefone
        End Get
        Set(ByVal Value As String)
            mcfeTelefone = Value
        End Set
    End Property

    Public Property Email() As String
        Get
            Email = mcfeEmail
        End Get
        Set(ByVal Value As String)
            mcfeEmail = Value
        End Set
    End Property

    Public Property TipoInstituicao() As String
        Get
            TipoInstituicao = mcfeTipoInstituicao
        End Get
        Set(ByVal Value As String)
            mcfeTipoInstituicao = Value
        End Set
    End Property

    ''' <summary>
    ''' Numeric column, written behind a % marker instead of the $[ ] text wrapping; a NULL value
    ''' loads as 0.
    ''' </summary>
    Public Property InstitPublicaPrivada() As Short
        Get
            InstitPublicaPrivada = mcfeInstitPublicaPrivada
        End Get
        Set(ByVal Value As Short)
            mcfeInstitPublicaPrivada = Value
        End Set
    End Property

    Public Property Pais() As String
        Get
            Pais = mcfePais
        End Get
        Set(ByVal Value As String)
            mcfePais = Value
        End Set
    End Property

    Public Property Observacao1() As String
        Get
            Observacao1 = mcfeObservacao1
        End Get
        Set(ByVal Value As String)
            mcfeObservacao1 = Value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = mcfeObservacao2
        End Get
        Set(ByVal Value As String)
            mcfeObservacao2 = Value
        End Set
    End Property

    Public Property Observacao3() As String
        Get
            Observacao3 = mcfeObservacao3
        End Get
        Set(ByVal Value As String)
            mcfeObservacao3 = Value
        End Set
    End Property

    Public Property Observacao4() As String
        Get
            Observacao4 = mcfeObservacao4
        End Get
        Set(ByVal Value As String)
            mcfeObservacao4 = Value
        End Set
    End Property

	''' <summary>
	''' Setting the connection also switches MontaSet into total mode, so TotalSet = False must be
	''' assigned after BDConexao in order to read a single course.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get 
			BDConexao = mCnx
		End Get 
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			mCnx = Value
			mTotalSet = True
		End Set 
	End Property
	
	''' <summary>
	''' Read after each call to learn the outcome, since the methods show their errors instead of
	''' raising them to the caller.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get 
			Retorno = mRetorno
		End Get 
	End Property
	
	''' <summary>
	''' False makes MontaSet read one course by both codes; True makes it read the whole group.
	''' </summary>
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set 
	End Property
	
	''' <summary>
	''' Must be set to a value other than -1 before MontaSet or BuscaChave.
	''' </summary>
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
	''' Replaces any earlier result set with a new query and, when it returns rows, loads the first
	''' one. The caller then reads the properties and calls LeProximo for each further row.
	''' </summary>
	Public Sub MontaSet()
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Montar o set de dados quando for total.
		'  *******************************************************************
		Dim lngErro As Integer
		Dim strSQL As String
		Dim objSQL As CRSql80.CRSql
        On Error GoTo TrataErro

		strSQL = ""

		' Both guards run before any query, leave mDset untouched and set Retorno to 2.
		If mCnx Is Nothing Then
			lngErro = CR77Lib.oErr.CR_ExibeErros(1002,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		If mTipoBanco = - 1 Then
			lngErro = CR77Lib.oErr.CR_ExibeErros(1020,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		' Closes the recordset from an earlier call before opening a new one, so calling MontaSet
		' again restarts the scan from the first row.
		Call CR77Lib.CR_s77FechaRecordset(mDset)
		mDset = Nothing
		mDset = New ADODB.Recordset
		' Montando o select...
        strSQL = "SELECT * FROM CRL_GRUPO_CURSO_FE, CRL_GRUPO_FE"
        strSQL = strSQL & " WHERE cfeCodGrupoFE = gcfCodGrupo"

		' Text values are wrapped in $[ ] for CR_Traduz to process; for group G1 and course C2 in
		' single mode the filter reads AND cfeCodGrupoFE =$[G1] AND cfeCodCursoFE =$[C2].
		strSQL = strSQL & " AND cfeCodGrupoFE =$[" & mcfeCodGrupoFE & "]"
		' ORDER BY is added only in total mode, where several rows can come back.
		If Not mTotalSet Then
			strSQL = strSQL & " AND cfeCodCursoFE =$[" & mcfeCodCursoFE & "]"
        Else
            strSQL = strSQL & " ORDER BY cfeCodCursoFE"
        End If
		objSQL = (CR77Lib.oSQL)
		With objSQL
			' If translation fails, the message and the generated text are shown and Retorno
			' becomes 2; mDset then holds a new recordset that was never opened.
			If .CR_Traduz(strSQL) Then
				mDset = mCnx.Execute(.CR_SQLGerado)
			Else
				lngErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, System.Windows.Forms.MessageBoxIcon.Stop, "Método: MontaSet")
				mRetorno = 2
				Exit Sub
			End If
		End With
		objSQL = Nothing
		' EOF right after opening means no matching row: Retorno is 1, and the fields keep
		' whatever values they held before.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		' Otherwise the first row fills the fields, and sMoveDados sets Retorno.
		Call sMoveDados()
		Exit Sub
		
' Any runtime error, such as a failing Execute, is shown and ends the call with Retorno 2.
TrataErro: 
		lngErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Stop, "Método: MontaSet", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Returns True when a row with both key codes exists in CRL_GRUPO_CURSO_FE alone, without the
	''' join, and records the outcome for Salva; it changes neither Retorno nor the data fields.
	''' </summary>
	Public Function BuscaChave() As Boolean
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Verificar se a chave primaria existe na tabela
		'  *******************************************************************
		
		Dim RecSet As ADODB.Recordset
		Dim strSQL As String
		Dim lngErro As Integer
		Dim Objsql As CRSql80.CRSql
        On Error GoTo TrataErro

		strSQL = ""
		' Clearing both flags first means an early exit or a failure leaves Salva blocked until a
		' later call completes.
		mBuscaChave = False
		BuscaChave = False
		
		If mCnx Is Nothing Then
			lngErro = CR77Lib.oErr.CR_ExibeErros(1002,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = - 1 Then
			lngErro = CR77Lib.oErr.CR_ExibeErros(1020,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: BuscaChave", 1)
			Exit Function
		End If
		strSQL = "SELECT * FROM CRL_GRUPO_CURSO_FE"
		strSQL = strSQL & " WHERE "
		strSQL = strSQL & " cfeCodGrupoFE =$[" & mcfeCodGrupoFE & "]"
		strSQL = strSQL & " AND cfeCodCursoFE =$[" & mcfeCodCursoFE & "]"

		Objsql = (CR77Lib.oSQL)
		With Objsql
			If .CR_Traduz(strSQL) Then
				' The recordset is used only for its EOF test and is closed at Fim on every path
				' from here, including the error path through Resume Fim.
				RecSet = mCnx.Execute(.CR_SQLGerado)
			Else
				lngErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, System.Windows.Forms.MessageBoxIcon.Stop, "Método: BuscaChave")
				GoTo Fim
			End If
		End With
		Objsql = Nothing
		If RecSet.EOF Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
            BuscaChave = True
		End If
		' Set only after the query has run, so a failed lookup never lets Salva proceed on a stale
		' answer.
		mBuscaChave = True
Fim: 
		Call CR77Lib.CR_s77FechaRecordset(RecSet)
		RecSet = Nothing
		Exit Function
		
TrataErro: 
		lngErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Stop, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Fim
	End Function
	
	''' <summary>
	''' pModo 1 asks for an insert and any other value for an update, and the request must agree
	''' with the last BuscaChave. Example: BuscaChave returned False, so Salva(1) builds the INSERT
	''' and Salva(0) shows message 45 and sets Retorno to 2; had it returned True, Salva(1) would
	''' show message 15 and Salva(0) would build the UPDATE.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Atualizar e/ou Carregar as informacoes do RecordSet
		'  *******************************************************************
		Dim strSQL As String
		Dim pModoP As Short
		Dim lngErro As Integer
		Dim Objsql As CRSql80.CRSql
        On Error GoTo TrataErro

		strSQL = ""
		' Without a completed BuscaChave there is no basis for choosing INSERT or UPDATE, so the
		' call stops with Retorno 2.
		If Not mBuscaChave Then
			lngErro = CR77Lib.oErr.CR_ExibeErros(1024,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then
			If pModo = 1 Then
				pModoP = 1
			Else
				lngErro = CR77Lib.oErr.CR_ExibeErros(45,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				lngErro = CR77Lib.oErr.CR_ExibeErros(15,  , System.Windows.Forms.MessageBoxIcon.Stop, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				pModoP = 0
			End If
		End If
			
		' The column list and the VALUES list must stay in the same order, 22 entries each; a new
		' column needs a value at the matching position.
		If pModoP = 1 Then
			strSQL = "INSERT INTO CRL_GRUPO_CURSO_FE("
			strSQL = strSQL & "cfeCodGrupoFE,"
            strSQL = strSQL & "cfeCodCursoFE,"
            strSQL = strSQL & "cfeNomeCurso,"
            strSQL = strSQL & "cfeEnfase,"
            strSQL = strSQL & "cfeGrauInstrucao,"
            strSQL = strSQL & "cfeEntidade,"
            strSQL = strSQL & "cfeEndRua,"
            strSQL = strSQL & "cfeEndNumero,"
            strSQL = strSQL & "cfeEndComplem,"
            strSQL = strSQL & "cfeEndBairro,"
            strSQL = strSQL & "cfeEndCidade,"
            strSQL = strSQL & "cfeEndEstado,"
            strSQL = strSQL & "cfeEndCEP,"
            strSQL = strSQL & "cfeTelefone,"
            strSQL = strSQL & "cfeEmail,"
            strSQL = strSQL & "cfePais,"
            strSQL = strSQL & "cfeInstitPublicaPrivada,"
            strSQL = strSQL & "cfeTipoInstituicao,"
            strSQL = strSQL & "cfeObservacao1,"
            strSQL = strSQL & "cfeObservacao2,"
            strSQL = strSQL & "cfeObservacao3,"
            strSQL = strSQL & "cfeObservacao4)"
			strSQL = strSQL & " VALUES ("
			strSQL = strSQL & "$[" & mcfeCodGrupoFE & "],"
            strSQL = strSQL & "$[" & mcfeCodCursoFE & "],"
            strSQL = strSQL & "$[" & mcfeNomeCurso & "],"
            strSQL = strSQL & "$[" & mcfeEnfase & "],"
            strSQL = strSQL & "$[" & mcfeGrauInstrucao & "],"
            strSQL = strSQL & "$[" & mcfeEntidade & "],"
            strSQL = strSQL & "$[" & mcfeEndRua & "],"
            strSQL = strSQL & "$[" & mcfeEndNumero & "],"
            strSQL = strSQL & "$[" & mcfeEndComplem & "],"
            strSQL = strSQL & "$[" & mcfeEndBairro & "],"
            strSQL = strSQL & "$[" & mcfeEndCidade & "],"
            strSQL = strSQL & "$[" & mcfeEndEstado & "],"
            strSQL = strSQL & "$[" & mcfeEndCEP & "],"
            strSQL = strSQL & "$[" & mcfeTelefone & "],"
            strSQL = strSQL & "$[" & mcfeEmail & "],"
            strSQL = strSQL & "$[" & mcfePais & "],"
            ' For example, a value of 1 is written as %1, a number rather than a quoted text
            ' value.
            strSQL = strSQL & "%" & CStr(mcfeInstitPublicaPrivada) & ","
            strSQL = strSQL & "$[" & mcfeTipoInstituicao & "],"
            strSQL = strSQL & "$[" & mcfeObservacao1 & "],"
            strSQL = strSQL & "$[" & mcfeObservacao2 & "],"
            strSQL = strSQL & "$[" & mcfeObservacao3 & "],"
            strSQL = strSQL & "$[" & mcfeObservacao4 & "]"
			strSQL = strSQL & ")"
		Else
			' Rewrites every non-key column and keeps the two key columns only in the WHERE
			' clause, so Salva cannot change the key of an existing row.
			strSQL = "UPDATE CRL_GRUPO_CURSO_FE SET "
			strSQL = strSQL & "cfeNomeCurso =$[" & mcfeNomeCurso & "],"
            strSQL = strSQL & "cfeEnfase =$[" & mcfeEnfase & "],"
            strSQL = strSQL & "cfeGrauInstrucao =$[" & mcfeGrauInstrucao & "],"
            strSQL = strSQL & "cfeEntidade =$[" & mcfeEntidade & "],"
            strSQL = strSQL & "cfeEndRua =$[" & mcfeEndRua & "],"
            strSQL = strSQL & "cfeEndNumero =$[" & mcfeEndNumero & "],"
            strSQL = strSQL & "cfeEndComplem =$[" & mcfeEndComplem & "],"
            strSQL = strSQL & "cfeEndBairro =$[" & mcfeEndBairro & "],"
            strSQL = strSQL & "cfeEndCidade =$[" & mcfeEndCidade & "],"
            strSQL = strSQL & "cfeEndEstado =$[" & mcfeEndEstado & "],"
            strSQL = strSQL & "cfeEndCEP =$[" & mcfeEndCEP & "],"
            strSQL = strSQL & "cfeTelefone =$[" & mcfeTelefone & "],"
            strSQL = strSQL & "cfeEmail =$[" & mcfeEmail & "],"
            strSQL = strSQL & "cfePais =$[" & mcfePais & "],"
            strSQL = strSQL & "cfeInstitPublicaPrivada =%" & CStr(mcfeInstitPublicaPrivada) & ","
            strSQL = strSQL & "cfeTipoInstituicao =$[" & mcfeTipoInstituicao & "],"
            strSQL = strSQL & "cfeObservacao1 =$[" & mcfeObservacao1 & "],"
            strSQL = strSQL & "cfeObservacao2 =$[" & mcfeObservacao2 & "],"
            strSQL = strSQL & "cfeObservacao3 =$[" & mcfeObservacao3 & "],"
            strSQL = strSQL & "cfeObservacao4 =$[" & mcfeObservacao4 & "]"
			strSQL = strSQL & " WHERE "
			strSQL = strSQL & " cfeCodGrupoFE =$[" & mcfeCodGrupoFE & "]"
            strSQL = strSQL & " AND cfeCodCursoFE =$[" & mcfeCodCursoFE & "]"
		End If
		
		Objsql = (CR77Lib.oSQL)
		With Objsql
			If .CR_Traduz(strSQL) Then
				' Runs the statement without keeping a recordset; the number of affected rows is
				' not read.
				mCnx.Execute(.CR_SQLGerado, ,  - 1)
			Else
				lngErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, System.Windows.Forms.MessageBoxIcon.Stop, "Método: Salva")
				mRetorno = 2
				Exit Sub
			End If
		End With
		Objsql = Nothing
		' Neither flag is refreshed here, so after an insert mChaveExiste still reads False until
		' BuscaChave runs again for the key.
		mRetorno = 0
Fim: 
		Exit Sub
		
TrataErro: 
		lngErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Stop, "Método: Salva", 0)
		' When CR_ExibeErros returns 4, Resume Next continues after the failing statement; if that
		' was Execute, the method goes on to set Retorno to 0. Any other answer ends the call with
		' Retorno 2.
		If lngErro = 4 Then
			Resume Next
		Else
			mRetorno = 2
			Resume Fim
		End If
	End Sub
	
	''' <summary>
	''' Copies the current row of mDset into the fields, turning each NULL into an empty string, or
	''' 0 for the numeric column. It needs a recordset from MontaSet because it also reads
	''' gcfCodNivel from the joined table.
	''' </summary>
	Private Sub sMoveDados()
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Carrega os dados do RecordSet
		'  *******************************************************************
		Dim lngErro As Integer
        On Error GoTo TrataErro

        ' A missing recordset or EOF gives Retorno 1 and leaves every field as it was.
        If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
        End If

        If IsDBNull(mDset.Fields("cfeCodGrupoFE").Value) = True Then
            mcfeCodGrupoFE = ""
        Else
            mcfeCodGrupoFE = CStr(mDset.Fields("cfeCodGrupoFE").Value)
        End If

        If IsDBNull(mDset.Fields("cfeCodCursoFE").Value) = True Then
            mcfeCodCursoFE = ""
        Else
            mcfeCodCursoFE = CStr(mDset.Fields("cfeCodCursoFE").Value)
        End If


        If IsDBNull(mDset.Fields("cfeNomeCurso").Value) = True Then
            mcfeNomeCurso = ""
        Else
            mcfeNomeCurso = CStr(mDset.Fields("cfeNomeCurso").Value)
        End If

        If IsDBNull(mDset.Fields("cfeEnfase").Value) = True Then
            mcfeEnfase = ""
        Else
            mcfeEnfase = CStr(mDset.Fields("cfeEnfase").Value)
        End If

        If IsDBNull(mDset.Fields("cfeGrauInstrucao").Value) = True Then
            mcfeGrauInstrucao = ""
        Else
            mcfeGrauInstrucao = CStr(mDset.Fields("cfeGrauInstrucao").Value)
        End If

        If IsDBNull(mDset.Fields("cfeEntidade").Value) = True Then
            mcfeEntidade = ""
        Else
            mcfeEntidade = CStr(mDset.Fields("cfeEntidade").Value)
        End If

        If IsDBNull(mDset.Fields("cfeEndRua").Value) = True Then
            mcfeEndRua = ""
        Else
            mcfeEndRua = CStr(mDset.Fields("cfeEndRua").Value)
        End If

        If IsDBNull(mDset.Fields("cfeEndNumero").Value) = True Then
            mcfeEndNumero = ""
        Else
            mcfeEndNumero = CStr(mDset.Fields("cfeEndNumero").Value)
        End If


        If IsDBNull(mDset.Fields("cfeEndComplem").Value) = True Then
            mcfeEndComplem = ""
        Else
            mcfeEndComplem = CStr(mDset.Fields("cfeEndComplem").Value)
        End If


        If IsDBNull(mDset.Fields("cfeEndBairro").Value) = True Then
            mcfeEndBairro = ""
        Else
            mcfeEndBairro = CStr(mDset.Fields("cfeEndBairro").Value)
        End If

        If IsDBNull(mDset.Fields("cfeEndCidade").Value) = True Then
            mcfeEndCidade = ""
        Else
            mcfeEndCidade = CStr(mDset.Fields("cfeEndCidade").Value)
        End If

        If IsDBNull(mDset.Fields("cfeEndEstado").Value) = True Then
            mcfeEndEstado = ""
        Else
            mcfeEndEstado = CStr(mDset.Fields("cfeEndEstado").Value)
        End If


        If IsDBNull(mDset.Fields("cfeEndCEP").Value) = True Then
            mcfeEndCEP = ""
        Else
            mcfeEndCEP = CStr(mDset.Fields("cfeEndCEP").Value)
        End If

        If IsDBNull(mDset.Fields("cfeTelefone").Value) = True Then
            mcfeTelefone = ""
        Else
            mcfeTelefone = CStr(mDset.Fields("cfeTelefone").Value)
        End If


        If IsDBNull(mDset.Fields("cfeEmail").Value) = True Then
            mcfeEmail = ""
        Else
            mcfeEmail = CStr(mDset.Fields("cfeEmail").Value)
        End If


        If IsDBNull(mDset.Fields("cfePais").Value) = True Then
            mcfePais = ""
        Else
            mcfePais = CStr(mDset.Fields("cfePais").Value)
        End If

        If IsDBNull(mDset.Fields("cfeInstitPublicaPrivada").Value) = True Then
            mcfeInstitPublicaPrivada = 0
        Else
            ' CShort raises for a value outside the Short range, and that error goes to TrataErro.
            mcfeInstitPublicaPrivada = CShort(mDset.Fields("cfeInstitPublicaPrivada").Value)
        End If


        If IsDBNull(mDset.Fields("cfeTipoInstituicao").Value) = True Then
            mcfeTipoInstituicao = ""
        Else
            mcfeTipoInstituicao = CStr(mDset.Fields("cfeTipoInstituicao").Value)
        End If

        If IsDBNull(mDset.Fields("cfeObservacao1").Value) = True Then
            mcfeObservacao1 = ""
        Else
            mcfeObservacao1 = CStr(mDset.Fields("cfeObservacao1").Value)
        End If

        If IsDBNull(mDset.Fields("cfeObservacao2").Value) = True Then
            mcfeObservacao2 = ""
        Else
            mcfeObservacao2 = CStr(mDset.Fields("cfeObservacao2").Value)
        End If

        If IsDBNull(mDset.Fields("cfeObservacao3").Value) = True Then
            mcfeObservacao3 = ""
        Else
            mcfeObservacao3 = CStr(mDset.Fields("cfeObservacao3").Value)
        End If

        If IsDBNull(mDset.Fields("cfeObservacao4").Value) = True Then
            mcfeObservacao4 = ""
        Else
            mcfeObservacao4 = CStr(mDset.Fields("cfeObservacao4").Value)
        End If

        If IsDBNull(mDset.Fields("gcfCodNivel").Value) = True Then
            mgcfCodNivel = ""
        Else
            mgcfCodNivel = CStr(mDset.Fields("gcfCodNivel").Value)
        End If

        ' Retorno is 0 only after all 23 columns have been read.
        mRetorno = 0

		Exit Sub
		
' A failure part way through, such as a column name absent from the recordset, leaves the fields
' before it already updated and those after it unchanged, with Retorno 2.
TrataErro: 
		lngErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Stop, "Método: MoveDados", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Deletes the row matching both key codes. It needs neither BuscaChave nor a connection check:
	''' without a connection, Execute raises and TrataErro sets Retorno 2. A key with no row still
	''' ends with Retorno 0.
	''' </summary>
	Public Sub Exclui()
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Excluir um Registro
		'  *******************************************************************
		
		Dim strSQL As String
		Dim lngErro As Integer
		Dim Objsql As CRSql80.CRSql

        On Error GoTo TrataErro

		strSQL = "DELETE FROM CRL_GRUPO_CURSO_FE"
		strSQL = strSQL & " WHERE "
		strSQL = strSQL & " cfeCodGrupoFE =$[" & mcfeCodGrupoFE & "]"
        strSQL = strSQL & " AND cfeCodCursoFE =$[" & mcfeCodCursoFE & "]"
		
		Objsql = (CR77Lib.oSQL)
		With Objsql
			If .CR_Traduz(strSQL) Then
				mCnx.Execute(.CR_SQLGerado, ,  - 1)
			Else
				lngErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, System.Windows.Forms.MessageBoxIcon.Stop, "Método: Exclui")
				mRetorno = 2
				Exit Sub
			End If
		End With
		Objsql = Nothing
		mRetorno = 0
		Exit Sub
		
TrataErro: 
		lngErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, System.Windows.Forms.MessageBoxIcon.Stop, "Método: Exclui", 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Advances mDset by one row and loads it. Typical loop: call MontaSet, then, while Retorno is
	''' 0, read the properties and call LeProximo.
	''' </summary>
	Public Sub LeProximo()
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Ler o proximo Registro
		'  *******************************************************************

        On Error Resume Next
        ' Errors here are skipped by On Error Resume Next without a message, so Retorno reflects
        ' only the statements that complete.
        If mDset Is Nothing Then
            mRetorno = 1
        Else
            mDset.MoveNext()
            ' EOF after the move ends the scan with Retorno 1; the fields keep the last row's
            ' values.
            If mDset.EOF Then
                mRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
		

    End Sub

#Region "Construtor e Destruidor de Classe"
	
	''' <summary>
	''' Empty; New calls it last, after every field has its starting value.
	''' </summary>
	Private Sub Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Only drops the references: the connection belongs to the caller and is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		'  *******************************************************************
		'  *  Objeto:          o76CVGrpCrForEscolar.cls
		'  *  Data:            02/02/2013
		'  *  Objetivo:        Desalocar os Objetos de Memoria
		'  *******************************************************************
		mDset = Nothing
		mCnx = Nothing
	End Sub
	
    ''' <summary>
    ''' Every text field starts as an empty string and mTipoBanco as -1, so BDClasse is required.
    ''' mTotalSet starts False, but assigning BDConexao turns it True.
    ''' </summary>
    Public Sub New()
        MyBase.New()
		'  *******************************************************************
		'  *  Objetivo:        Configurar os Valores Iniciais da Classe
		'  *******************************************************************
		mChaveExiste = False
		mBuscaChave = False
		mCnx = Nothing
		mDset = Nothing
		mTipoBanco =  - 1
		mcfeCodGrupoFE = ""
        mcfeCodCursoFE = ""
        mcfeNomeCurso = ""
        mcfeEnfase = ""
        mcfeGrauInstrucao = ""
        mcfeEntidade = ""
        mcfeEndRua = ""
        mcfeEndNumero = ""
        mcfeEndComplem = ""
        mcfeEndBairro = ""
        mcfeEndCidade = ""
        mcfeEndEstado = ""
        mcfeEndCEP = ""
        mcfeTelefone = ""
        mcfeEmail = ""
        mcfePais = ""
        mcfeTipoInstituicao = ""
        mcfeObservacao1 = ""
        mcfeObservacao2 = ""
        mcfeObservacao3 = ""
        mcfeObservacao4 = ""
        mgcfCodNivel = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the same reference cleanup when the object is collected without Dispose.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#End Region
#Region "IDisposable Support"
	
	' Do not change or add Overridable to these methods.
	' Put cleanup code in Dispose(ByVal disposing As Boolean).
	
	Public Sub Dispose() Implements IDisposable.Dispose
		' Dispose(True) closes the recordset before the references are dropped, and
		' SuppressFinalize keeps Finalize from repeating that cleanup.
		Dispose(True)
        GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		' The recordset is closed only on the Dispose path; both paths then drop the references
		' through Class_Terminate_VB6.
		If disposing Then Call CR77Lib.CR_s77FechaRecordset(mDset)
		Class_Terminate_VB6()
	End Sub
#End Region

End Class
