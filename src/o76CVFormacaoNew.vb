''' <summary>
''' Loads, checks, inserts, updates and deletes rows of the CRL_FORMACAO_ESCOLAR table, keyed by
''' CodPessoa and NroSequencial, and holds the current row's columns in private fields exposed as
''' properties. Each statement is built as marked-up text, passed to CR77Lib.oSQL.CR_Traduz, and the
''' text it leaves in CR_SQLGerado is run on the connection given through BDConexao. BDConexao and
''' BDClasse must be set before MontaSet or BuscaChave, and BuscaChave must run before Salva,
''' because Salva reads the key-found flag that BuscaChave leaves behind. MontaSet opens a recordset
''' that LeProximo walks, and sMoveDados copies each row into the fields. MontaSet, Salva, Exclui
''' and LeProximo report through Retorno: 0 done, 1 no (more) rows, 2 failure already shown through
''' CR77Lib.oErr.
''' </summary>
Friend Class o76CVFormacaoNew
    Implements IDisposable

    ''' <summary>
    ''' Set by BuscaChave to whether a row with the current CodPessoa and NroSequencial was found;
    ''' Salva uses it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave ran its query without error, and Salva refuses to write while it
    ''' is False. Changing CodPessoa or NroSequencial afterward does not reset it, so the earlier
    ''' lookup result stays in force.
    ''' </summary>
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo; it is replaced on each MontaSet and
    ''' closed when the instance is disposed.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome code read through Retorno: 0 success, 1 no row or end of rows, 2 error.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet loads every row of the person ordered by NroSequencial; when False, it
    ''' loads only the row matching NroSequencial.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Holds -1 from the constructor until BDClasse assigns a value; MontaSet, BuscaChave and
    ''' CalcNroRegs stop with error 1020 while it is still -1.
    ''' </summary>
    Private mTipoBanco As Short
    Private mCodPessoa As Integer
    Private mNroSequencial As Short
    Private mNomeCurso As String
    Private mCodNivelCurso As String
    Private mEntidade As String
    Private mCidade As String
    Private mEstado As String
    Private mPais As String
    Private mDataInicio As String
    Private mDataTermino As String
    Private mSituacao As Short
    Private mObservacao As String
    Private mEnfase As String
    Private mGrauInstrucao As String
    Private mStatus As Short
    Private mAndamento As String
    Private mGrupoCursos As String
    Private mCodCurso As String
    Private mDataInterrupcao As String
    Private mTipoInstituicao As String
    Private mInstitPublicaPrivada As Short
    Private mPeriodo As String
    Private mPeriodoMTN As Short
    Private mIdBolsa As Short
    Private mPercBolsa As Double
    Private mIdAjFund As Short
    Private mPercAjFund As Double
    Private mFaseCurso As String
    Private mSitValidade as Short
    Private mDtValidada As Short

    Public Property DtValidada as Short
        Get
            DtValidada = mDtValidada
        End Get
        Set (value as Short)
            mDtValidada = value
        End Set
    End Property

    Public Property CodPessoa As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(pCodPessoa As Integer)
            mCodPessoa = pCodPessoa
        End Set
    End Property

    Public Property Andamento As String
        Get
            Andamento = mAndamento
        End Get
        Set(pAndamento As String)
            mAndamento = pAndamento
        End Set
    End Property

    Public Property NroSequencial As Short
        Get
            NroSequencial = mNroSequencial
        End Get
        Set(pNroSequencial As Short)
            mNroSequencial = pNroSequencial
        End Set
    End Property

    Public Property NomeCurso As String
        Get
            NomeCurso = mNomeCurso
        End Get
        Set(pNomeCurso As String)
            mNomeCurso = pNomeCurso
        End Set
    End Property

    Public Property CodNivelCurso As String
        Get
            CodNivelCurso = mCodNivelCurso
        End Get
        Set(pCodNivelCurso As String)
            mCodNivelCurso = pCodNivelCurso
        End Set
    End Property

    Public Property FaseCurso As String
        Get
            FaseCurso = mFaseCurso
        End Get
        Set(pFaseCurso As String)
            mFaseCurso = pFaseCurso
        End Set
    End Property

    Public Property Entidade As String
        Get
            Entidade = mEntidade
        End Get
        Set(pEntidade As String)
            mEntidade = pEntidade
        End Set
    End Property

    Public Property Cidade As String
        Get
            Cidade = mCidade
        End Get
        Set(pCidade As String)
            mCidade = pCidade
        End Set
    End Property

    Public Property DataInterrupcao As String
        Get
            DataInterrupcao = mDataInterrupcao
        End Get
        Set(pDataInterrupcao As String)
            mDataInterrupcao = pDataInterrupcao
        End Set
    End Property

    Public Property TipoInstituicao As String
        Get
            TipoInstituicao = mTipoInstituicao
        End Get
        Set(pTipoInstituicao As String)
            mTipoInstituicao = pTipoInstituicao
        End Set
    End Property

    Public Property Periodo As String
        Get
            Periodo = mPeriodo
        End Get
        Set(pPeriodo As String)
            mPeriodo = pPeriodo
        End Set
    End Property

    Public Property GrupoCursos As String
        Get
            GrupoCursos = mGrupoCursos
        End Get
        Set(pGrupoCursos As String)
            mGrupoCursos = pGrupoCursos
        End Set
    End Property

    Public Property CodCurso As String
        Get
            CodCurso = mCodCurso
        End Get
        Set(pCodCurso As String)
            mCodCurso = pCodCurso
        End Set
    End Property

    Public Property Estado As String
        Get
            Estado = mEstado
        End Get
        Set(pEstado As String)
            mEstado = pEstado
        End Set
    End Property

    Public Property Pais As String
        Get
            Pais = mPais
        End Get
        Set(pPais As String)
            mPais = pPais
        End Set
    End Property

    Public Property DataInicio As String
        Get
            DataInicio = mDataInicio
        End Get
        Set(pDataInicio As String)
            mDataInicio = pDataInicio
        End Set
    End Property

    Public Property DataTermino As String
        Get
            DataTermino = mDataTermino
        End Get
        Set(pDataTermino As String)
            mDataTermino = pDataTermino
        End Set
    End Property

    Public Property Situacao As Short
        Get
            Situacao = mSituacao
        End Get
        Set(pSituacao As Short)
            mSituacao = pSituacao
        End Set
    End Property

    Public Property PercBolsa As Double
        Get
            PercBolsa = mPercBolsa
        End Get
        Set(value As Double)
            mPercBolsa = value
        End Set
    End Property

    Public Property PercAjFund As Double
        Get
            PercAjFund = mPercAjFund
        End Get
        Set(value As Double)
            mPercAjFund = value
        End Set
    End Property

    Public Property IdBolsa As Short
        Get
            IdBolsa = mIdBolsa
        End Get
        Set(value As Short)
            mIdBolsa = value
        End Set
    End Property

    Public Property IdAjFund As Short
        Get
            IdAjFund = mIdAjFund
        End Get
        Set(value As Short)
            mIdAjFund = value
        End Set
    End Property

    Public Property PeriodoMTN As Short
        Get
            PeriodoMTN = mPeriodoMTN
        End Get
        Set(value As Short)
            mPeriodoMTN = value
        End Set
    End Property

    Public Property Observacao As String
        Get
            Observacao = mObservacao
        End Get
        Set(pObservacao As String)
            mObservacao = pObservacao
        End Set
    End Property

    Public Property Enfase As String
        Get
            Enfase = mEnfase
        End Get
        Set(pEnfase As String)
            mEnfase = pEnfase
        End Set
    End Property

    Public Property GrauInstrucao As String
        Get
            GrauInstrucao = mGrauInstrucao
        End Get
        Set(pGrauInstrucao As String)
            mGrauInstrucao = pGrauInstrucao
        End Set
    End Property

    Public Property SitValidade() as Short
        Get
            SitValidade = mSitValidade
        End Get
        Set(value as Short)
            mSitValidade = value
        End Set
    End Property

    Public Property Status As Short
        Get
            Status = mStatus
        End Get
        Set(pStatus As Short)
            mStatus = pStatus
        End Set
    End Property

    Public Property InstitPublicaPrivada As Short
        Get
            InstitPublicaPrivada = mInstitPublicaPrivada
        End Get
        Set(pInstitPublicaPrivada As Short)
            mInstitPublicaPrivada = pInstitPublicaPrivada
        End Set
    End Property

    Public Property BDConexao As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(pCnx As ADODB.Connection)
            ' Assigning a connection also switches MontaSet to all-rows mode. To load a single
            ' row, TotalSet = False must therefore be set after BDConexao, not before.
            mCnx = pCnx
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' Reflects only the last call that set it; BuscaChave, BuscaProxRegistro and CalcNroRegs leave
    ''' it unchanged.
    ''' </summary>
    Public ReadOnly Property Retorno As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet As Boolean
        Set(pTotalSet As Boolean)
            mTotalSet = pTotalSet
        End Set
    End Property

    ''' <summary>
    ''' Stored in mTipoBanco, whose -1 default blocks the query methods until this is assigned.
    ''' </summary>
    Public WriteOnly Property BDClasse As Short
        Set(pTipoBanco As Short)
            mTipoBanco = pTipoBanco
        End Set
    End Property

    Public WriteOnly Property OrdemSet As Short
        Set(pOrdemSet As Short)
            mOrdemSet = pOrdemSet
        End Set
    End Property

    ''' <summary>
    ''' Queries the rows of the current CodPessoa, either one row by NroSequencial or all of them
    ''' depending on mTotalSet, and loads the first into the fields through sMoveDados. The
    ''' recordset stays open so LeProximo can continue from it.
    ''' </summary>
    Public Sub MontaSet()

        'Na montagem do Set, é feita uma inferência
        'quanto ao primeiro parâmetro a ser passado
        'para a Instância. Se este parâmetro for
        'Nothing, então não existe conexão e, portanto,
        'não é possível montar o Set
        On Error GoTo L0
        Dim sSQL As String

        sSQL = ""

        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' -1 is the constructor's value, meaning BDClasse was never assigned.
        If mTipoBanco = - 1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Any earlier recordset is closed before being replaced, which releases its resources. The
        ' State test avoids calling Close on one that is already closed.
        If Not mDset Is Nothing AndAlso mDset.State <> ADODB.ObjectStateEnum.adStateClosed Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset

        sSQL = "SELECT * FROM CRL_FORMACAO_ESCOLAR"

        sSQL = sSQL & " WHERE "

        ' Integer values carry a '%' marker ahead of their digits; CR_Traduz converts the marked
        ' text, and the result is read back from CR_SQLGerado.
        sSQL = sSQL & " CodPessoa = %" & CStr(mCodPessoa)

        ' With CodPessoa 15 and NroSequencial 2 in single-row mode, the text becomes "... WHERE
        ' CodPessoa = %15 AND NroSequencial = %2". In all-rows mode it becomes "... WHERE
        ' CodPessoa = %15 ORDER BY NroSequencial ASC".
        If Not mTotalSet Then
            sSQL = sSQL & " AND NroSequencial = %" & CStr(mNroSequencial)
        Else
            sSQL = sSQL & " ORDER BY NroSequencial ASC"
        End If

        With CR77Lib.oSQL
            ' When translation fails, the error text includes both the translator's message and
            ' the generated SQL, and Retorno becomes 2 without querying.
            If Not .CR_Traduz(sSQL, False) Then
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If

            ' Execute returns its own recordset, which takes the place of the empty one created
            ' just above.
            mDset = mCnx.Execute(.CR_SQLGerado, , 0)

        End With

        ' No matching row gives Retorno 1, and the fields keep whatever values they held before
        ' the call.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno to 0 on success or 2 on a read failure.
        Call sMoveDados()

        Exit Sub

        ' Runtime errors are reported with the last generated SQL appended to the method name.
        L0:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet  " & CR77Lib.oSQL.CR_SQLGerado, 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Returns the next free NroSequencial for pCodPess: the highest existing value plus one, or 1
    ''' when the person has none. It works from the parameter, not from CodPessoa, and changes
    ''' neither the fields nor Retorno.
    ''' </summary>
    Public Function BuscaProxRegistro(pCodPess As Integer) As Short

        On Error GoTo L1

        Dim sSql As String
        Dim dset As ADODB.Recordset

        sSql = "SELECT MAX(NroSequencial) as M FROM CRL_FORMACAO_ESCOLAR"

        ' -1 is the failure result. It stays in place when translation fails, and when an error
        ' jumps to L1 before a later assignment.
        BuscaProxRegistro = - 1

        sSql = sSql & " WHERE CodPessoa = %" & CStr(pCodPess)

        With CR77Lib.oSQL
            If Not .CR_Traduz(sSql, False) Then
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
                Exit Function
            End If
            dset = mCnx.Execute(.CR_SQLGerado, , 0)
        End With

        ' MAX over zero rows still yields one row holding NULL, so the IsDBNull branch is the
        ' usual route to 1; EOF is covered as well.
        If dset.EOF Then
            BuscaProxRegistro = 1
        Else
            If IsDBNull(dset("m").Value) Then
                BuscaProxRegistro = 1
            Else
                ' Example: stored sequence numbers 1, 3 and 7 give MAX 7, so the result is 8. A
                ' MAX of 32767 cannot fit in Short, so the error handler runs and -1 is returned.
                BuscaProxRegistro = dset("m").Value + 1
            End If
        End If

        ' Both the normal path and the error path (through Resume L0) end here and release the
        ' local recordset.
        L0:
        dset = Nothing

        Exit Function

        L1:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
        Resume L0
    End Function

    ''' <summary>
    ''' Looks up whether a row with the current CodPessoa and NroSequencial exists, stores the
    ''' answer in mChaveExiste and marks the lookup as done in mBuscaChave. It returns False on a
    ''' missing connection, an unset database type, a translation failure or a runtime error.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo L2

        Dim sSQL As String
        Dim dset As ADODB.Recordset

        sSQL = ""
        ' The flag is cleared first, so a lookup that fails for any reason leaves Salva blocked.
        mBuscaChave = False

        BuscaChave = False

        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = - 1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        sSQL = "SELECT * FROM CRL_FORMACAO_ESCOLAR"

        sSQL = sSQL & " WHERE "

        'CAMPOS-CHAVE
        sSQL = sSQL & " CodPessoa = %" & CStr(mCodPessoa)
        sSQL = sSQL & " AND NroSequencial = %" & CStr(mNroSequencial)

        With CR77Lib.oSQL
            If Not .CR_Traduz(sSQL, False) Then
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo L1
            End If

            dset = mCnx.Execute(.CR_SQLGerado, , 0)
        End With

        ' Whether the row exists is kept only in mChaveExiste; the return value assigned here is
        ' replaced below.
        If dset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Reaching this point means the query ran, so the result is True whether or not a row was
        ' found.
        mBuscaChave = True
        BuscaChave = True

        ' Reached by the translation-failure path and, through Resume, by the error path; in both
        ' cases the result is already False.
        L1:
        dset = Nothing
        Exit Function

        L2:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume L1

    End Function

    ''' <summary>
    ''' Writes the current field values to the table: pModo 1 inserts a new row, and any other value
    ''' updates the row with the current key. BuscaChave must have run first.
    ''' </summary>
    Public Sub Salva(pModo As Short)
        On Error GoTo L3

        Dim sSQL As String
        Dim n As Short

        sSQL = ""

        ' Error 1024 is raised when BuscaChave has not completed successfully on this instance.
        If Not mBuscaChave Then
            Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' There are four cases. Key absent with pModo 1 inserts (n = 1). Key absent with another
        ' mode gives error 45. Key present with pModo 1 gives error 15. Key present with another
        ' mode updates (n = 0). Each refused case sets Retorno 2 without touching the database.
        If Not mChaveExiste Then
            If pModo = 1 Then
                n = 1
            Else
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            Else
                n = 0
            End If
        End If


        ' This is the retry point for the error handler. n keeps its value, so a retry rebuilds
        ' and re-runs the same kind of statement with the current field values.
        L1:

        If n = 1 Then
            ' The column list and the VALUES list are matched by position, so a column added to
            ' one must go at the same place in the other.
            sSQL = "INSERT INTO CRL_FORMACAO_ESCOLAR("

            sSQL = sSQL & "CodPessoa,"
            sSQL = sSQL & "NroSequencial,"
            sSQL = sSQL & "NomeCurso,"
            sSQL = sSQL & "CodNivelCurso,"
            sSQL = sSQL & "Entidade,"
            sSQL = sSQL & "Cidade,"
            sSQL = sSQL & "Estado,"
            sSQL = sSQL & "Pais,"
            sSQL = sSQL & "DataInicio,"
            sSQL = sSQL & "DataTermino,"
            sSQL = sSQL & "Situacao,"
            sSQL = sSQL & "Observacao,"
            sSQL = sSQL & "GrauInstrucao,"
            sSQL = sSQL & "Enfase,Status,"
            sSQL = sSQL & "Andamento,GrupoCursos,CodCurso,DataInterrupcao,TipoInstituicao,InstitPublicaPrivada,"
            sSQL = sSQL & "Periodo,PeriodoMTN,IdBolsa,PercBolsa,IdAjFund,PercAjFund,FaseCurso,DtValidada, SitValidade)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "%" & CStr(mCodPessoa) & ","
            sSQL = sSQL & "%" & CStr(mNroSequencial) & ","
            ' Text values are wrapped as $[...] and Double values take a '#' marker, next to '%'
            ' for integer types; all of them are left for CR_Traduz to convert. The date columns
            ' are sent as text.
            sSQL = sSQL & "$[" & mNomeCurso & "],"
            sSQL = sSQL & "$[" & mCodNivelCurso & "],"
            sSQL = sSQL & "$[" & mEntidade & "],"
            sSQL = sSQL & "$[" & mCidade & "],"
            sSQL = sSQL & "$[" & mEstado & "],"
            sSQL = sSQL & "$[" & mPais & "],"
            sSQL = sSQL & "$[" & mDataInicio & "],"
            sSQL = sSQL & "$[" & mDataTermino & "],"
            sSQL = sSQL & "%" & CStr(mSituacao) & ","
            sSQL = sSQL & "$[" & mObservacao & "],"
            sSQL = sSQL & "$[" & mGrauInstrucao & "],"
            sSQL = sSQL & "$[" & mEnfase & "],"
            sSQL = sSQL & "%" & CStr(mStatus) & ","
            sSQL = sSQL & "$[" & mAndamento & "],"
            sSQL = sSQL & "$[" & mGrupoCursos & "],"
            sSQL = sSQL & "$[" & mCodCurso & "],"
            sSQL = sSQL & "$[" & mDataInterrupcao & "],"
            sSQL = sSQL & "$[" & mTipoInstituicao & "],"
            sSQL = sSQL & "%" & CStr(InstitPublicaPrivada) & ","
            sSQL = sSQL & "$[" & mPeriodo & "],"
            sSQL = sSQL & "%" & CStr(mPeriodoMTN) & ","
            sSQL = sSQL & "%" & CStr(mIdBolsa) & ","
            sSQL = sSQL & "#" & CStr(mPercBolsa) & ","
            sSQL = sSQL & "%" & CStr(mIdAjFund) & ","
            sSQL = sSQL & "#" & CStr(mPercAjFund) & ","
            sSQL = sSQL & "$[" & mFaseCurso & "],"
            sSQL = sSQL & "%" & CStr(mDtValidada) & ","
            sSQL = sSQL & "%" & CStr(mSitValidade) & ")"

        Else
            ' The UPDATE writes every non-key column. Fields that were never loaded or assigned
            ' therefore store their defaults ('' or 0) over the existing values.
            sSQL = "UPDATE CRL_FORMACAO_ESCOLAR SET "

            sSQL = sSQL & "NomeCurso =$[" & mNomeCurso & "],"
            sSQL = sSQL & "CodNivelCurso =$[" & mCodNivelCurso & "],"
            sSQL = sSQL & "Entidade =$[" & mEntidade & "],"
            sSQL = sSQL & "Cidade =$[" & mCidade & "],"
            sSQL = sSQL & "Estado =$[" & mEstado & "],"
            sSQL = sSQL & "Pais =$[" & mPais & "],"
            sSQL = sSQL & "DataInicio =$[" & mDataInicio & "],"
            sSQL = sSQL & "DataTermino =$[" & mDataTermino & "],"
            sSQL = sSQL & "Situacao = %" & CStr(mSituacao) & ","
            sSQL = sSQL & "Observacao =$[" & mObservacao & "],"
            sSQL = sSQL & "GrauInstrucao =$[" & mGrauInstrucao & "],"
            sSQL = sSQL & "Enfase =$[" & mEnfase & "],"
            sSQL = sSQL & "Status =%" & CStr(mStatus) & ","
            sSQL = sSQL & "Andamento =$[" & mAndamento & "],"
            sSQL = sSQL & "GrupoCursos =$[" & mGrupoCursos & "],"
            sSQL = sSQL & "CodCurso =$[" & mCodCurso & "],"
            sSQL = sSQL & "DataInterrupcao =$[" & mDataInterrupcao & "],"
            sSQL = sSQL & "TipoInstituicao =$[" & mTipoInstituicao & "],"
            sSQL = sSQL & "InstitPublicaPrivada =%" & CStr(mInstitPublicaPrivada) & ","
            sSQL = sSQL & "Periodo =$[" & mPeriodo & "],"
            sSQL = sSQL & "PeriodoMTN =%" & CStr(mPeriodoMTN) & ","
            sSQL = sSQL & "IdBolsa =%" & CStr(mIdBolsa) & ","
            sSQL = sSQL & "PercBolsa =#" & CStr(mPercBolsa) & ","
            sSQL = sSQL & "IdAjFund =%" & CStr(mIdAjFund) & ","
            sSQL = sSQL & "PercAjFund =#" & CStr(mPercAjFund) & ","
            sSQL = sSQL & "FaseCurso =$[" & mFaseCurso & "],"
            sSQL = sSQL & "DtValidada =%" & CStr(mDtValidada) & ","
            sSQL = sSQL & "SitValidade =%" & CStr(mSitValidade)

            ' The key columns appear only in the WHERE clause, so CodPessoa and NroSequencial
            ' themselves are never changed by an update.
            sSQL = sSQL & " WHERE "

            'CAMPOS-CHAVE
            sSQL = sSQL & " CodPessoa = %" & CStr(mCodPessoa)
            sSQL = sSQL & " AND NroSequencial = %" & CStr(mNroSequencial)
        End If

        With CR77Lib.oSQL

            If Not .CR_Traduz(sSQL, False) Then
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

            mCnx.Execute(.CR_SQLGerado, , - 1)
        End With

        ' Retorno becomes 0 only after Execute returns without raising an error.
        mRetorno = 0

        L2:
        Exit Sub

        ' The return value of CR_ExibeErros decides what happens next. A value of 4 resumes at L1
        ' to rebuild and re-execute the statement; any other value sets Retorno 2 and leaves.
        L3:
        If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume L1
        End If

        mRetorno = 2
        Resume L2
    End Sub

    Public Function CalcNroRegs() As Integer

        On Error GoTo L1

        Dim sSQL As String

        sSQL = ""

        ' Leaving here returns the Integer default of 0.
        If mTipoBanco = - 1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
            Exit Function
        End If

        sSQL = "SELECT COUNT(*) AS C "

        With CR77Lib.oSQL
            If Not .CR_Traduz(sSQL, False) Then
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
                Exit Function
            End If
        End With

        L0:
        Exit Function

        L1:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume L0
    End Function

    ''' <summary>
    ''' Copies the current recordset row into the fields, turning NULL into "" for text and 0 for
    ''' numbers. It sets Retorno 0 on success, 1 when there is no current row, and 2 when a read or
    ''' conversion fails; in the failure case, fields read before the failure already hold the new
    ''' row's values.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo L0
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
            ' CInt and CShort raise an overflow for values outside their range, which sends
            ' control to L0 with Retorno 2.
            mCodPessoa = CInt(mDset.Fields("CodPessoa").Value)
        End If

        If IsDBNull(mDset.Fields("NroSequencial").Value) Then
            mNroSequencial = 0
        Else
            mNroSequencial = CShort(mDset.Fields("NroSequencial").Value)
        End If

        If IsDBNull(mDset.Fields("NomeCurso").Value) Then
            mNomeCurso = ""
        Else
            mNomeCurso = mDset.Fields("NomeCurso").Value
        End If

        If IsDBNull(mDset.Fields("CodNivelCurso").Value) Then
            mCodNivelCurso = ""
        Else
            mCodNivelCurso = mDset.Fields("CodNivelCurso").Value
        End If

        If IsDBNull(mDset.Fields("Entidade").Value) Then
            mEntidade = ""
        Else
            mEntidade = mDset.Fields("Entidade").Value
        End If

        If IsDBNull(mDset.Fields("Cidade").Value) Then
            mCidade = ""
        Else
            mCidade = mDset.Fields("Cidade").Value
        End If

        If IsDBNull(mDset.Fields("Estado").Value) Then
            mEstado = ""
        Else
            mEstado = mDset.Fields("Estado").Value
        End If

        If IsDBNull(mDset.Fields("Pais").Value) Then
            mPais = ""
        Else
            mPais = mDset.Fields("Pais").Value
        End If

        If IsDBNull(mDset.Fields("DataInicio").Value) Then
            mDataInicio = ""
        Else
            mDataInicio = mDset.Fields("DataInicio").Value
        End If

        If IsDBNull(mDset.Fields("DataTermino").Value) Then
            mDataTermino = ""
        Else
            mDataTermino = mDset.Fields("DataTermino").Value
        End If

        If IsDBNull(mDset.Fields("Situacao").Value) Then
            mSituacao = 0
        Else
            mSituacao = CShort(mDset.Fields("Situacao").Value)
        End If

        If IsDBNull(mDset.Fields("Observacao").Value) Then
            mObservacao = ""
        Else
            mObservacao = mDset.Fields("Observacao").Value
        End If

        If IsDBNull(mDset.Fields("Enfase").Value) Then
            mEnfase = ""
        Else
            mEnfase = mDset.Fields("Enfase").Value
        End If

        If IsDBNull(mDset.Fields("GrauInstrucao").Value) Then
            mGrauInstrucao = ""
        Else
            mGrauInstrucao = mDset.Fields("GrauInstrucao").Value
        End If

        ' The value is concatenated after the text "0" and the result is converted to Short. NULL
        ' therefore gives "0", which is 0, and 3 gives "03", which is 3. A negative value gives
        ' text such as "0-1", which does not convert and sends control to L0.
        mStatus = 0 & mDset.Fields("Status").Value

        If IsDBNull(mDset.Fields("Andamento").Value) Then
            mAndamento = ""
        Else
            mAndamento = mDset.Fields("Andamento").Value
        End If

        If IsDBNull(mDset.Fields("GrupoCursos").Value) Then
            mGrupoCursos = ""
        Else
            mGrupoCursos = mDset.Fields("GrupoCursos").Value
        End If

        If IsDBNull(mDset.Fields("CodCurso").Value) Then
            mCodCurso = ""
        Else
            mCodCurso = mDset.Fields("CodCurso").Value
        End If

        If IsDBNull(mDset.Fields("DataInterrupcao").Value) Then
            mDataInterrupcao = ""
        Else
            mDataInterrupcao = mDset.Fields("DataInterrupcao").Value
        End If

        If IsDBNull(mDset.Fields("TipoInstituicao").Value) Then
            mTipoInstituicao = ""
        Else
            mTipoInstituicao = mDset.Fields("TipoInstituicao").Value
        End If

        If IsDBNull(mDset.Fields("InstitPublicaPrivada").Value) Then
            mInstitPublicaPrivada = 0
        Else
            mInstitPublicaPrivada = CShort(mDset.Fields("InstitPublicaPrivada").Value)
        End If

        If IsDBNull(mDset.Fields("Periodo").Value) Then
            mPeriodo = ""
        Else
            mPeriodo = mDset.Fields("Periodo").Value
        End If

        If IsDbNull(mDset.Fields("PeriodoMTN").Value) Then
            mPeriodoMTN = 0
        Else
            mPeriodoMTN = CShort(mDset.Fields("PeriodoMTN").Value)
        End If

        If IsDbNull(mDset.Fields("IdBolsa").Value) Then
            mIdBolsa = 0
        Else
            mIdBolsa = CShort(mDset.Fields("IdBolsa").Value)
        End If

        If IsDbNull(mDset.Fields("PercBolsa").Value) Then
            mPercBolsa = 0
        Else
            mPercBolsa = mDset.Fields("PercBolsa").Value
        End If

        If IsDbNull(mDset.Fields("IdAjFund").Value) Then
            mIdAjFund = 0
        Else
            mIdAjFund = CShort(mDset.Fields("IdAjFund").Value)
        End If

        If IsDbNull(mDset.Fields("PercAjFund").Value) Then
            mPercAjFund = 0
        Else
            mPercAjFund = mDset.Fields("PercAjFund").Value
        End If

        If IsDbNull(mDset.Fields("FaseCurso").Value) Then
            mFaseCurso = ""
        Else
            mFaseCurso = mDset.Fields("FaseCurso").Value
        End If

        If IsDbNull(mDset.Fields("SitValidade").Value) Then
            mSitValidade = 0
        Else
            mSitValidade = mDset.Fields("SitValidade").Value
        End If

        If IsDbNull(mDset.Fields("DtValidada").Value) Then
            mDtValidada= 0
        Else
            ' SitValidade and DtValidada are assigned without an explicit CShort, relying on
            ' implicit conversion to Short.
            mDtValidada = mDset.Fields("DtValidada").Value
        End If

        mRetorno = 0
        Exit Sub

        L0:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row with the current CodPessoa and NroSequencial. It does not require
    ''' BuscaChave, and a key with no matching row still ends with Retorno 0 because Execute does
    ''' not raise an error for zero affected rows.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo L0

        Dim sSQL As String

        sSQL = "DELETE FROM CRL_FORMACAO_ESCOLAR"

        sSQL = sSQL & " WHERE "

        'CAMPOS-CHAVE
        sSQL = sSQL & " CodPessoa = %" & CStr(mCodPessoa)
        sSQL = sSQL & " AND NroSequencial = %" & CStr(mNroSequencial)

        With CR77Lib.oSQL
            If Not .CR_Traduz(sSQL, False) Then
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If

            mCnx.Execute(.CR_SQLGerado, , - 1)
        End With

        mRetorno = 0

        Exit Sub

        L0:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the new row, giving Retorno 1 once the
    ''' end is passed. In single-row mode there is only one row, so the first call already returns
    ''' 1.
    ''' </summary>
    Public Sub LeProximo()

        ' With Resume Next, a failing statement is skipped instead of being reported through
        ' CR77Lib.oErr, and Retorno keeps whatever value was last assigned.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()

        ' At the end, the fields still hold the last row that was loaded.
        If mDset.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Only the recordset is closed and released. The connection belongs to whoever set BDConexao
    ''' and is not touched here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'Na finalizacao da instancia, eh fechado o recordset, caso
        'nao tenha sido explicitamente fechado, para que os recursos
        'sejam liberados.
        On Error Resume Next
        If Not mDset Is Nothing Then mDset.Close()
        mDset = Nothing
    End Sub

#Region " IDisposable Support "

    ''' <summary>
    ''' Sets the text fields to "" and marks the database type as unset. Numeric fields keep their
    ''' default of 0, and mTotalSet stays False until BDConexao is assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Inicializacao de Variaveis

        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = - 1


        ' nomes das proprieadades string serao definidas como vazio..

        mNomeCurso = ""

        mCodNivelCurso = ""

        mEntidade = ""

        mCidade = ""

        mEstado = ""

        mPais = ""

        mDataInicio = ""

        mDataTermino = ""

        mObservacao = ""

        mEnfase = ""

        mGrauInstrucao = ""

        mAndamento = ""

        mGrupoCursos = ""
        mCodCurso = ""
        mDataInterrupcao = ""
        mTipoInstituicao = ""

        mPeriodo = ""
        mFaseCurso = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' SuppressFinalize tells the runtime to skip finalization for this instance once the recordset
    ''' has been released.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored, so every call runs the same recordset cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
