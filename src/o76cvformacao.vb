Option Strict Off
Option Explicit On

''' <summary>
''' Holds one education record of a person, keyed by CodPessoa and NroSequencial. Retorno reports 0
''' for success, 1 for no data and 2 for error on the methods that set it.
''' </summary>
Friend Class o76CVFormacao
	Implements IDisposable
	
	' As variaveis a seguir sao de uso interno da classe
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	Private mTipoBanco As Short = -1
	
	' As variaveis a seguir guardam os valores das colunas no BD
	Private mCodPessoa As Integer
	Private mNroSequencial As Short
	Private mNomeCurso As String = ""
	Private mCodNivelCurso As String = ""
	Private mEntidade As String = ""
	Private mCidade As String = ""
	Private mEstado As String = ""
	Private mPais As String = ""
	Private mDataInicio As String = ""
	Private mDataTermino As String = ""
	Private mSituacao As Short
	Private mObservacao As String = ""
	Private mEnfase As String = ""
	Private mGrauInstrucao As String = ""
	Private mStatus As Short
	
	' As propriedades abaixo correspondem as colunas no BD
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set (ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property
	
	Public Property NroSequencial() As Short
		Get
			NroSequencial = mNroSequencial
		End Get
		Set (ByVal Value As Short)
			mNroSequencial = Value
		End Set
	End Property
	
	Public Property NomeCurso() As String
		Get
			NomeCurso = mNomeCurso
		End Get
		Set (ByVal Value As String)
			mNomeCurso = Value
		End Set
	End Property
	
	Public Property CodNivelCurso() As String
		Get
			CodNivelCurso = mCodNivelCurso
		End Get
		Set (ByVal Value As String)
			mCodNivelCurso = Value
		End Set
	End Property
	
	Public Property Entidade() As String
		Get
			Entidade = mEntidade
		End Get
		Set (ByVal Value As String)
			mEntidade = Value
		End Set
	End Property
	
	Public Property Cidade() As String
		Get
			Cidade = mCidade
		End Get
		Set (ByVal Value As String)
			mCidade = Value
		End Set
	End Property
	
	Public Property Estado() As String
		Get
			Estado = mEstado
		End Get
		Set (ByVal Value As String)
			mEstado = Value
		End Set
	End Property
	
	Public Property Pais() As String
		Get
			Pais = mPais
		End Get
		Set (ByVal Value As String)
			mPais = Value
		End Set
	End Property
	
	Public Property DataInicio() As String
		Get
			DataInicio = mDataInicio
		End Get
		Set (ByVal Value As String)
			mDataInicio = Value
		End Set
	End Property
	
	Public Property DataTermino() As String
		Get
			DataTermino = mDataTermino
		End Get
		Set (ByVal Value As String)
			mDataTermino = Value
		End Set
	End Property
	
	Public Property Situacao() As Short
		Get
			Situacao = mSituacao
		End Get
		Set (ByVal Value As Short)
			mSituacao = Value
		End Set
	End Property
	
	Public Property Observacao() As String
		Get
			Observacao = mObservacao
		End Get
		Set (ByVal Value As String)
			mObservacao = Value
		End Set
	End Property
	
	Public Property Enfase() As String
		Get
			Enfase = mEnfase
		End Get
		Set (ByVal Value As String)
			mEnfase = Value
		End Set
	End Property
	
	Public Property GrauInstrucao() As String
		Get
			GrauInstrucao = mGrauInstrucao
		End Get
		Set (ByVal Value As String)
			mGrauInstrucao = Value
		End Set
	End Property
	
	Public Property Status() As Short
		Get
			Status = mStatus
		End Get
		Set (ByVal Value As Short)
			mStatus = Value
		End Set
	End Property
	
	' Esta propriedade contem a conexao a ser utilizada pela classe
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set (ByVal Value As ADODB.Connection)
			mCnx = Value
			' Assigning a connection also switches MontaSet to load every record of the person, so
			' set TotalSet to False after BDConexao when a single record is wanted.
			mTotalSet = True
		End Set
	End Property
	
	' Codigo de retorno da classe.
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set (ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	''' <summary>
	''' The value -1 means not set. MontaSet, BuscaChave and CalcNroRegs refuse to run while it is
	''' -1.
	''' </summary>
	Public WriteOnly Property BDClasse() As Short
		Set (ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set (ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Retorno ends as 0 when the first row was loaded into the properties, 1 when nothing was
	''' found and 2 on any error. The recordset stays open for LeProximo.
	''' </summary>
	Public Sub MontaSet()
		
		' ** Objetivo             : Montar um recordset baseado nas propriedades
		' **                        lidas do BD.
		' ** Parametros de Entrada: Nao aplicavel
		' ** Codigo de retorno    : Nao aplicavel
		
		Dim mSql As String
		On Error GoTo TrataErro
		
		mSql = ""
		
		' So' tenta montar o SQL se for informada o objeto de conexao
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' So' tenta montar o sql se for informada o tipo do banco
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Monta o dynaset para processamento das operacoes com o banco
		If Not mDset Is Nothing Then
			If mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
		End If
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		mSql = "SELECT * FROM CRL_FORMACAO_ESCOLAR"
		
		mSql = mSql & " WHERE "
		
		' Constroi clausula WHERE
		mSql = mSql & " " & "CodPessoa = " & "%" & CStr(CodPessoa)
		' With TotalSet False only the row for CodPessoa and NroSequencial is read; with it True
		' all of the person's rows are read in NroSequencial order, which is the order LeProximo
		' walks them.
		If Not mTotalSet Then
			mSql = mSql & " AND " & "NroSequencial = " & "%" & CStr(NroSequencial)
		Else
			mSql = mSql & " ORDER BY NroSequencial ASC"
		End If
		
		' Executa a pesquisa
		If oSQL.CR_Traduz(mSql, False) Then
			mDset = mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		' When no row matches, Retorno is 1 and the properties keep the values they had before the
		' call.
		If (mDset.EOF) Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet  " & CR77Lib.oSQL.CR_SQLGerado, 0)
		mRetorno = 2
		Exit Sub
	End Sub
	
	''' <summary>
	''' Returns the sequence number to use for a new record of pCodPess. The lookup is not made
	''' through the loaded recordset, so the loaded properties are left as they were.
	''' </summary>
	Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
		
		' ** Objetivo             : Encontrar o proximo sequencial para inclusao
		' **                        de formacao escolar
		' ** Parametros de Entrada: CodPess = Codigo da pessoa fisica
		' ** Codigo de retorno    : Retorna sequencial encontrado.
		
		Dim MItem As Short
		Dim rsMax As ADODB.Recordset
		Dim mLookSQL As String
		
		On Error GoTo TrataErro
		
		mLookSQL = "SELECT MAX(NroSequencial) as M FROM CRL_FORMACAO_ESCOLAR"
		
		' Inicializa o retorno com pendencia
		BuscaProxRegistro = - 1
		
		' Cria a condicao para busca
		mLookSQL = mLookSQL & " WHERE CodPessoa = " & "%" & CStr(pCodPess)
		
		' Executa a pesquisa
		If oSQL.CR_Traduz(mLookSQL, False) Then
			rsMax = mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
			Exit Function
		End If
		
		' Verifica se localizou algum sequencial
		If rsMax.EOF Then
			' A person with no rows, or with only NULL sequences, starts at 1.
			MItem = 1
		Else
			If (IsDBNull(rsMax.Fields("m").Value)) Then
				MItem = 1
			Else
				' The next sequence is the person's highest NroSequencial plus one, so a maximum
				' of 3 yields 4. The sum is stored in a Short, so a maximum of 32767 overflows and
				' goes to TrataErro.
				MItem = rsMax.Fields("m").Value + 1
			End If
		End If
		
' On a runtime error this returns whatever MItem holds, which is 0 if it was not yet set. A failed
' translation returns -1 instead.
TrataSaida: 
		' Fecha o dynaset, se estiver aberto
		If Not rsMax Is Nothing Then
			If rsMax.State <> ADODB.ObjectStateEnum.adStateClosed Then rsMax.Close()
		End If
		rsMax = Nothing
		BuscaProxRegistro = MItem
		Exit Function
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
		Resume TrataSaida
		
	End Function
	
	
	''' <summary>
	''' Sets the key-exists flag used by Salva from the current CodPessoa and NroSequencial. A
	''' missing connection or database type leaves both flags False.
	''' </summary>
	Public Function BuscaChave() As Boolean
		
		' ** Objetivo             : Montar um recordset que contenha eventual
		' **                        registro existente na tabela de formacao, referente
		' **                        a chave primaria
		' ** Parametros de Entrada: Nao aplicavel
		' ** Codigo de retorno    : VERDADEIRO = Chave achada
		' **                        FALSO = Chave nao achada
		
		Dim mSql As String
		Dim rsChave As ADODB.Recordset
		On Error GoTo TrataErro
		
		mSql = ""
		' The flag is cleared first so that a failed or incomplete lookup leaves Salva blocked.
		mBuscaChave = False
		BuscaChave = False
		
		' So' tenta montar o SQL se for informada o objeto de conexao
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		' So' tenta montar o sql se for informada o tipo do banco
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		mSql = "SELECT * FROM CRL_FORMACAO_ESCOLAR"
		
		mSql = mSql & " WHERE "
		
		' Constroi clausula WHERE
		mSql = mSql & " " & "CodPessoa = " & "%" & CStr(CodPessoa)
		mSql = mSql & " AND " & "NroSequencial = " & "%" & CStr(NroSequencial)
		
		' Executa a pesquisa
		If oSQL.CR_Traduz(mSql, False) Then
			rsChave = mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
			GoTo TrataSaida
		End If
		
		If (rsChave.EOF) Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If
		
		mBuscaChave = True
		BuscaChave = mChaveExiste
		
TrataSaida: 
		' Fecha o dynaset, se estiver aberto
		If Not rsChave Is Nothing Then
			If rsChave.State <> ADODB.ObjectStateEnum.adStateClosed Then rsChave.Close()
		End If
		rsChave = Nothing
		Exit Function
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume TrataSaida
		
	End Function
	
	''' <summary>
	''' BuscaChave must succeed first, because it records whether the key exists. Mode 1 is accepted
	''' only when the key is absent and mode 2 only when it is present. Any mismatch reports an
	''' error, leaves Retorno at 2 and sends no SQL.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		' ** Objetivo             : Salvar as propriedades no banco
		' ** Parametros de Entrada: pModo = 1 (Inclusao)
		' **                        pModo = 2 (Alteracao)
		' ** Codigo de retorno    : Nao aplicavel
		
		Dim mSql As String
		Dim mModo As Short ' Modo em que sera' executado o SQL
		On Error GoTo TrataErro
		
		mSql = ""
		
		' Verifica se a classe ja' executou a rotina BuscaChave
		If Not mBuscaChave Then
			Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Verifica se da chave e dos demais parametros serao necessarios
		' para definir o modo de processamento( incluir/alterar ).
		If Not mChaveExiste Then
			If pModo = 1 Then
				mModo = 1
			Else
				Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				' Mode 0 here means update.
				mModo = 0
			End If
		End If
		
BuscaExec: 
		If mModo = 1 Then
			mSql = "INSERT INTO CRL_FORMACAO_ESCOLAR("
			mSql = mSql & "CodPessoa,"
			mSql = mSql & "NroSequencial,"
			mSql = mSql & "NomeCurso,"
			mSql = mSql & "CodNivelCurso,"
			mSql = mSql & "Entidade,"
			mSql = mSql & "Cidade,"
			mSql = mSql & "Estado,"
			mSql = mSql & "Pais,"
			mSql = mSql & "DataInicio,"
			mSql = mSql & "DataTermino,"
			mSql = mSql & "Situacao,"
			mSql = mSql & "Observacao,"
			mSql = mSql & "GrauInstrucao,"
			mSql = mSql & "Enfase,Status)"
			mSql = mSql & " VALUES ("
			' Numeric values are prefixed with % and text values are wrapped in $[ ]. Only
			' CR_SQLGerado, the text produced by CR_Traduz, is sent to the connection.
			mSql = mSql & "%" & CStr(CodPessoa) & ","
			mSql = mSql & "%" & CStr(NroSequencial) & ","
			mSql = mSql & "$[" & NomeCurso & "],"
			mSql = mSql & "$[" & CodNivelCurso & "],"
			mSql = mSql & "$[" & Entidade & "],"
			mSql = mSql & "$[" & Cidade & "],"
			mSql = mSql & "$[" & Estado & "],"
			mSql = mSql & "$[" & Pais & "],"
			mSql = mSql & "$[" & DataInicio & "],"
			mSql = mSql & "$[" & DataTermino & "],"
			mSql = mSql & "%" & CStr(Situacao) & ","
			mSql = mSql & "$[" & Observacao & "],"
			mSql = mSql & "$[" & GrauInstrucao & "],"
			mSql = mSql & "$[" & Enfase & "],"
			mSql = mSql & "%" & CStr(Status) & ")"
		Else
			mSql = "UPDATE CRL_FORMACAO_ESCOLAR SET "
			mSql = mSql & "NomeCurso =$[" & NomeCurso & "],"
			mSql = mSql & "CodNivelCurso =$[" & CodNivelCurso & "],"
			mSql = mSql & "Entidade =$[" & Entidade & "],"
			mSql = mSql & "Cidade =$[" & Cidade & "],"
			mSql = mSql & "Estado =$[" & Estado & "],"
			mSql = mSql & "Pais =$[" & Pais & "],"
			mSql = mSql & "DataInicio =$[" & DataInicio & "],"
			mSql = mSql & "DataTermino =$[" & DataTermino & "],"
			mSql = mSql & "Situacao = %" & CStr(Situacao) & ","
			mSql = mSql & "Observacao =$[" & Observacao & "],"
			mSql = mSql & "GrauInstrucao =$[" & GrauInstrucao & "],"
			mSql = mSql & "Enfase =$[" & Enfase & "],"
			mSql = mSql & "Status =%" & CStr(Status)
			
			mSql = mSql & " WHERE "
			
			' Constroi Clausula Where
			mSql = mSql & " " & "CodPessoa = " & "%" & CStr(CodPessoa)
			mSql = mSql & " AND " & "NroSequencial = " & "%" & CStr(NroSequencial)
			
		End If
		
		' Executa a instrucao SQL
		If oSQL.CR_Traduz(mSql, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Salva", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		mRetorno = 0
TrataSaida: 
		Exit Sub
		
TrataErro: 
		Dim TmpTratErro As Short : TmpTratErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		' A result of 4 from CR_ExibeErros resumes at BuscaExec, so the statement is rebuilt from
		' the current properties and executed again. Any other result ends with Retorno 2.
		If TmpTratErro = 4 Then
			' Licenciamento esgotado
			Resume BuscaExec
		Else
			mRetorno = 2
			Resume TrataSaida
		End If
		
	End Sub
	
	Public Function CalcNroRegs() As Integer
		
		' ** Objetivo             : Calcular o nr de ocorrências da formacao
		' **                        escolar de uma determinada pessoa
		' ** Parametros de Entrada: Nao Aplicavel
		' ** Codigo de retorno    : Retorna nr de ocorrências encontrado.
		
		Dim mSql As String
		On Error GoTo TrataErro
		
		mSql = ""
		
		' So' tenta montar o SQL se for informada o tipo do banco
		If mTipoBanco = - 1 Then
			Call oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
			Exit Function
		End If
		
		mSql = "SELECT COUNT(*) AS C "
		
		' Traduz a instrucao SQL
		If Not oSQL.CR_Traduz(mSql, False) Then
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
			Exit Function
		End If
		
TrataSaida: 
		Exit Function
		
TrataErro: 
		Dim TmpTratErro As Short : TmpTratErro = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
		CalcNroRegs = 0
		Resume TrataSaida
		
	End Function
	
	''' <summary>
	''' Copies the current recordset row into the properties. NULL text columns become empty strings
	''' and NULL numeric columns become 0, so NULL and zero cannot be told apart afterwards.
	''' </summary>
	Private Sub sMoveDados()
		
		' ** Objetivo             : Mover as colunas para as propriedades
		' ** Parametros de Entrada: Nao aplicavel
		' ** Codigo de retorno    : Nao aplicavel
		
		On Error GoTo TrataErro
		
		' Verifica se o database passado contem dados antes de mover
		' os dados para as propriedades.
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If (mDset.EOF) Then
			mRetorno = 1
			Exit Sub
		End If
		
		If (IsDBNull(mDset.Fields("CodPessoa").Value)) Then
			CodPessoa = 0
		Else 
			CodPessoa = mDset.Fields("CodPessoa").Value
		End If
		If (IsDBNull(mDset.Fields("NroSequencial").Value)) Then
			NroSequencial = 0
		Else 
			NroSequencial = mDset.Fields("NroSequencial").Value
		End If
		If (IsDBNull(mDset.Fields("NomeCurso").Value)) Then
			NomeCurso = ""
		Else 
			NomeCurso = mDset.Fields("NomeCurso").Value
		End If
		If (IsDBNull(mDset.Fields("CodNivelCurso").Value)) Then
			CodNivelCurso = ""
		Else 
			CodNivelCurso = mDset.Fields("CodNivelCurso").Value
		End If
		If (IsDBNull(mDset.Fields("Entidade").Value)) Then
			Entidade = ""
		Else 
			Entidade = mDset.Fields("Entidade").Value
		End If
		If (IsDBNull(mDset.Fields("Cidade").Value)) Then
			Cidade = ""
		Else 
			Cidade = mDset.Fields("Cidade").Value
		End If
		If (IsDBNull(mDset.Fields("Estado").Value)) Then
			Estado = ""
		Else 
			Estado = mDset.Fields("Estado").Value
		End If
		If (IsDBNull(mDset.Fields("Pais").Value)) Then
			Pais = ""
		Else 
			Pais = mDset.Fields("Pais").Value
		End If
		If (IsDBNull(mDset.Fields("DataInicio").Value)) Then
			DataInicio = ""
		Else 
			DataInicio = mDset.Fields("DataInicio").Value
		End If
		If (IsDBNull(mDset.Fields("DataTermino").Value)) Then
			DataTermino = ""
		Else 
			DataTermino = mDset.Fields("DataTermino").Value
		End If
		If (IsDBNull(mDset.Fields("Situacao").Value)) Then
			' Nothing assigned to a Short property gives 0.
			Situacao = Nothing
		Else 
			Situacao = mDset.Fields("Situacao").Value
		End If
		If (IsDBNull(mDset.Fields("Observacao").Value)) Then
			Observacao = ""
		Else 
			Observacao = mDset.Fields("Observacao").Value
		End If
		If (IsDBNull(mDset.Fields("Enfase").Value)) Then
			Enfase = ""
		Else 
			Enfase = mDset.Fields("Enfase").Value
		End If
		If (IsDBNull(mDset.Fields("GrauInstrucao").Value)) Then
			GrauInstrucao = ""
		Else 
			GrauInstrucao = mDset.Fields("GrauInstrucao").Value
		End If
		' Status is built by joining "0" in front of the column value and converting back to
		' Short, so NULL gives "0", which is 0, and 5 gives "05", which is 5.
		Status = 0 & mDset.Fields("Status").Value
		mRetorno = 0
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Deletes the row matching the current CodPessoa and NroSequencial and sets Retorno to 0 or 2.
	''' The loaded recordset is not refreshed.
	''' </summary>
	Public Sub Exclui()
		
		' ** Objetivo             : Excluir um registro do banco de dados
		' ** Parametros de Entrada: Nao aplicavel
		' ** Codigo de retorno    : Nao aplicavel
		
		Dim mSql As String
		On Error GoTo TrataErro
		
		mSql = "DELETE FROM CRL_FORMACAO_ESCOLAR"
		
		mSql = mSql & " WHERE "
		
		' Constroi Clausula Where
		mSql = mSql & " " & "CodPessoa = " & "%" & CStr(CodPessoa)
		mSql = mSql & " AND " & "NroSequencial = " & "%" & CStr(NroSequencial)
		
		' Executa a instrucao SQL
		If oSQL.CR_Traduz(mSql, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
			mRetorno = 2
			Exit Sub
		End If
		
		mRetorno = 0
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Advances the recordset opened by MontaSet and loads the next row. Retorno is 1 when there is
	''' no recordset or no further row.
	''' </summary>
	Public Sub LeProximo()
		
		' ** Objetivo             : Encontrar o proximo registro de um conjunto
		' **                        delimitado
		' ** Parametros de Entrada: Nao Aplicavel
		' ** Codigo de retorno    : Nao aplicavel
		
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		
		' An error 3021 raised by MoveNext is treated the same as reaching EOF, and both give
		' Retorno 1 without changing the properties.
		If (Err.Number = 3021) Or (mDset.EOF) Then
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		
	End Sub
	
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	
	''' <summary>
	''' Releasing the recordset here is the only cleanup Dispose performs, whatever the value of
	''' disposing.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
