' Maps one work-experience row of CRL_EXPERIENCIA, keyed by CodPessoa plus NroSequencial, onto
' properties, and reads, inserts, updates and deletes that row through an ADODB connection
' supplied by the caller. Every statement is written in a placeholder dialect and passed to
' oSQL.CR_Traduz; only its CR_SQLGerado output is executed, and oErr.CR_ExibeErros reports every
' failure. Reading starts with MontaSet, which opens a recordset, and continues with LeProximo,
' which walks it; both fill the fields through sMoveDados. Writing needs BuscaChave to run first,
' because Salva relies on the key-existence flags it sets. Outcomes are reported in Retorno rather
' than through exceptions.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class o76CVExperiencia
    Implements IDisposable
	
    'Flag ChaveJaExiste
    Dim mChaveExiste As Boolean = False
    'Flag BuscaChave
    Dim mBuscaChave As Boolean = False

    ''' <summary>
    ''' Supplied by the caller through BDConexao. MontaSet and BuscaChave refuse to run while it is
    ''' Nothing.
    ''' </summary>
    Dim mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Holds the result of the last MontaSet. LeProximo advances this same recordset, so a new
    ''' MontaSet restarts the walk.
    ''' </summary>
    Dim mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' 0 means success, 1 means no row or end of the recordset, and 2 means an error that has
    ''' already been reported through oErr.
    ''' </summary>
    Dim mRetorno As Short
    ''' <summary>
    ''' True reads every row of the person in sequence order. False reads only the row matching
    ''' NroSequencial.
    ''' </summary>
    Dim mTotalSet As Boolean
    Dim mOrdemSet As Short
    ''' <summary>
    ''' -1 marks "not set". MontaSet, BuscaChave and CalcNroRegs refuse to run until BDClasse
    ''' assigns another value.
    ''' </summary>
    Dim mTipoBanco As Short = -1

    Dim mCodPessoa As Integer
    Dim mNroSequencial As Short
    Dim mCodArea As String = ""
    Dim mNomeEmpresa As String = ""
    Dim mNomeCargo As String = ""
    Dim mCidade As String = ""
    Dim mEstado As String = ""
    Dim mPais As String = ""
    ''' <summary>
    ''' Unlike the other text fields, the two date fields start as Nothing. Salva treats Nothing the
    ''' same as an empty or blank date.
    ''' </summary>
    Dim mDataAdmissao As String
    Dim mDataSaida As String
    Dim mCodMotivoSaida As String = ""
    Dim mObservacao As String = ""
    Dim mDenominacao As String = ""
    Dim mStatus As Short
    Dim mObservacao1 As String = ""
    Dim mObservacao2 As String = ""
    Dim mObservacao3 As String = ""
    Dim mObservacao4 As String = ""
    Dim mObservacao5 As String = ""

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

	Public Property CodArea() As String
		Get
			CodArea = mCodArea
		End Get
		Set(ByVal Value As String)
			mCodArea = Value
		End Set
	End Property

	Public Property NomeEmpresa() As String
		Get
			NomeEmpresa = mNomeEmpresa
		End Get
		Set(ByVal Value As String)
			mNomeEmpresa = Value
		End Set
	End Property

	Public Property NomeCargo() As String
		Get
			NomeCargo = mNomeCargo
		End Get
		Set(ByVal Value As String)
			mNomeCargo = Value
		End Set
	End Property

    Public Property Cidade() As String
        Get
            Cidade = mCidade
        End Get
        Set(ByVal Value As String)
            mCidade = Value
        End Set
    End Property

    Public Property Estado() As String
        Get
            Estado = mEstado
        End Get
        Set(ByVal Value As String)
            mEstado = Value
        End Set
    End Property

    Public Property Pais() As String
        Get
            Pais = mPais
        End Get
        Set(ByVal Value As String)
            mPais = Value
        End Set
    End Property

	Public Property DataAdmissao() As String
		Get
			DataAdmissao = mDataAdmissao
		End Get
		Set(ByVal Value As String)
            mDataAdmissao = Value
		End Set
	End Property

    Public Property DataSaida() As String
        Get
            DataSaida = mDataSaida
        End Get
        Set(ByVal Value As String)
            mDataSaida = Value
        End Set
    End Property

    Public Property CodMotivoSaida() As String
        Get
            CodMotivoSaida = mCodMotivoSaida
        End Get
        Set(ByVal Value As String)
            mCodMotivoSaida = Value
        End Set
    End Property

    Public Property Observacao() As String
        Get
            Observacao = mObservacao
        End Get
        Set(ByVal Value As String)
            mObservacao = Value
        End Set
    End Property

    Public Property Observacao1() As String
        Get
            Observacao1 = mObservacao1
        End Get
        Set(ByVal Value As String)
            mObservacao1 = Value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = mObservacao2
        End Get
        Set(ByVal Value As String)
            mObservacao2 = Value
        End Set
    End Property

    Public Property Observacao3() As String
        Get
            Observacao3 = mObservacao3
        End Get
        Set(ByVal Value As String)
            mObservacao3 = Value
        End Set
    End Property

    Public Property Observacao4() As String
        Get
            Observacao4 = mObservacao4
        End Get
        Set(ByVal Value As String)
            mObservacao4 = Value
        End Set
    End Property

    Public Property Observacao5() As String
        Get
            Observacao5 = mObservacao5
        End Get
        Set(ByVal Value As String)
            mObservacao5 = Value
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

    ''' <summary>
    ''' Filled only from the cadDenominacao column of the AREA join in MontaSet, so it is empty
    ''' until a row has been read that way.
    ''' </summary>
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    ''' <summary>
    ''' Assigning a connection also turns on full-list mode. To read a single row, set TotalSet to
    ''' False after setting BDConexao, not before, or the assignment overrides it.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>
    ''' Must be set after BDConexao to take effect, because that setter forces the flag to True.
    ''' </summary>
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
    ''' Loads the first matching row into the fields and keeps the recordset open so LeProximo can
    ''' continue. Example: CodPessoa 7 with TotalSet True returns all rows of person 7, lowest
    ''' NroSequencial first. Retorno is 1 when nothing matches.
    ''' </summary>
    Sub MontaSet()
        On Error GoTo trata_erro
        Dim wSql As String
        Dim wResp As Short

        'Inicializações
        wSql = ""

        'Se conexao não estiver instanciada
        If mCnx Is Nothing Then
            wResp = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Se tipo do banco nao estiver definido
        If mTipoBanco = -1 Then
            wResp = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Drops any earlier result before the new query, so LeProximo cannot keep walking a
        ' previous person's rows.
        mDset = Nothing
        mDset = New ADODB.Recordset

        wSql = "SELECT E.*,A.cadDenominacao FROM ("
        wSql = wSql & " CRL_EXPERIENCIA E LEFT JOIN AREA A ON"
        wSql = wSql & " (E.CodArea=A.cadCodDetAssunto))"
        wSql = wSql & " WHERE "

        ' In single-row mode the sequence filter narrows the result to at most one row, so no
        ' ORDER BY is needed there.
        wSql = wSql & " E.CodPessoa = %" & CStr(mCodPessoa)
        If Not mTotalSet Then
            wSql = wSql & " AND E.NroSequencial = %" & CStr(mNroSequencial)
        Else
            wSql = wSql & " ORDER BY E.NroSequencial ASC"
        End If

        With oSQL

            ' A translation failure is reported together with the generated text and ends the call
            ' with Retorno 2, without touching the database.
            If Not .CR_Traduz(wSql, False) Then
                wResp = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If

            ' Runs the statement through the shared connection and returns the new recordset.
            mDset = mCnx.Execute(.CR_SQLGerado, , 0)

        End With

        ' An empty result is not an error: Retorno 1 lets callers tell "no experience recorded"
        ' apart from a failure.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub

trata_erro:

        ' The generated SQL is appended to the message so the failing statement can be seen.
        wResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet " & oSQL.CR_SQLGerado, 0)
        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the next free sequence number for the given person, the highest existing
    ''' NroSequencial plus one. Example: rows 1, 2 and 5 give 6. It uses the argument, not
    ''' CodPessoa, and does not check that a connection is set.
    ''' </summary>
    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
        On Error GoTo trata_erro

        Dim wSql As String
        Dim wDSet As ADODB.Recordset
        Dim wResp As Short

        wSql = "SELECT MAX(NroSequencial) as M FROM CRL_EXPERIENCIA"
        ' Stays -1 when translation fails or an error is trapped, so callers can tell failure
        ' apart from a valid number, which is always at least 1.
        BuscaProxRegistro = -1

        wSql = wSql & " WHERE CodPessoa =%" & CStr(pCodPess)

        With oSQL

            If Not .CR_Traduz(wSql, False) Then
                wResp = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
                Exit Function
            End If

            wDSet = mCnx.Execute(.CR_SQLGerado, , 0)

        End With

        If wDSet.EOF Then
            BuscaProxRegistro = 1
            GoTo fim
        End If

        ' MAX over no rows still returns one row whose value is NULL, so a person with no
        ' experience gets 1 here.
        If IsDBNull(wDSet.Fields("m").Value) Then
            BuscaProxRegistro = 1
            GoTo fim
        End If

        BuscaProxRegistro = wDSet.Fields("m").Value + 1

fim:
        wDSet = Nothing

        Exit Function

trata_erro:

        ' After the report, execution resumes at fim and the function returns whatever value it
        ' had already been given, -1 if none.
        wResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
        Resume fim

    End Function

    ''' <summary>
    ''' Looks up the current CodPessoa/NroSequencial pair and records the outcome in flags that
    ''' Salva reads. Only mBuscaChave shows that the lookup ran; whether the row exists is kept in
    ''' mChaveExiste.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo trata_erro
        Dim wSql As String
        Dim wDSet As ADODB.Recordset
        Dim wResp As Short

        'Inicializações
        wSql = ""
        mBuscaChave = False
        BuscaChave = False

        'Se conexao não estiver instanciada
        If mCnx Is Nothing Then
            wResp = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Se tipo do banco nao estiver definido
        If mTipoBanco = -1 Then
            wResp = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Montar SQL para busca pela chave do 
        'registro corrente
        wSql = "SELECT * FROM CRL_EXPERIENCIA"
        wSql = wSql & " WHERE "

        wSql = wSql & " CodPessoa = %" & CStr(mCodPessoa)
        wSql = wSql & " AND NroSequencial = %" & CStr(mNroSequencial)

        With oSQL

            If Not .CR_Traduz(wSql, False) Then
                wResp = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo fim
            End If

            wDSet = mCnx.Execute(.CR_SQLGerado, , 0)

        End With

        If wDSet.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Whatever the existence result, the function ends up returning True here, so its return
        ' value means the lookup completed. Row existence is available only through mChaveExiste.
        mBuscaChave = True
        BuscaChave = True

fim:
        wDSet = Nothing

        Exit Function

trata_erro:

        wResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        ' Clearing the flag makes Salva refuse to write until a lookup succeeds.
        mBuscaChave = False
        BuscaChave = False
        Resume fim

    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert, and any other value asks for an update. The request is checked
    ''' against the last BuscaChave result before any SQL is built, and Retorno is 0 when the
    ''' statement runs.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo trata_erro

        Dim wSql As String
        Dim wModo As Short
        Dim wResp As Short

        'Inicializações
        wSql = ""

        'Gerar comando SQL para salvar o registro
        'corrente de acordo com wModo

        'Se nao Buscou chave
        If Not mBuscaChave Then
            ' Salva cannot decide between INSERT and UPDATE without a prior BuscaChave, so it
            ' stops with Retorno 2.
            wResp = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Se Chave existir efetuar UPDATE do 
        'registro corrente
        If mChaveExiste Then
            ' Example: the key exists and pModo is 1. That is a duplicate insert, so error 15 is
            ' reported and nothing is written.
            If pModo = 1 Then
                wResp = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                'registro existe, nao pode ser incluido
                mRetorno = 2
                Exit Sub
            End If
            wModo = 0
        Else
            ' Example: the key is missing and pModo is 0. There is nothing to update, so error 45
            ' is reported. Only pModo 1 passes, selecting INSERT.
            If pModo <> 1 Then
                wResp = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                'registro nao existe, nao pode ser alterado
                mRetorno = 2
                Exit Sub
            End If
            wModo = 1
        End If

' Also the retry target from trata_erro, so the statement is rebuilt from the current fields
' before it is run again.
monta_sql:
        If wModo = 1 Then
            wSql = "INSERT INTO CRL_EXPERIENCIA("
            wSql = wSql & "CodPessoa,"
            wSql = wSql & "NroSequencial,"
            wSql = wSql & "CodArea,"
            wSql = wSql & "NomeEmpresa,"
            wSql = wSql & "NomeCargo,"
            wSql = wSql & "Cidade,"
            wSql = wSql & "Estado,"
            wSql = wSql & "Pais,"
            wSql = wSql & "DataAdmissao,"
            wSql = wSql & "DataSaida,"
            wSql = wSql & "CodMotivoSaida,"
            ' The column order here must match the order of the VALUES list below.
            wSql = wSql & "Observacao,Status,Observacao1,Observacao2,Observacao3,Observacao4,Observacao5)"
            wSql = wSql & " VALUES ("

            wSql = wSql & "%" & CStr(mCodPessoa) & ","
            wSql = wSql & "%" & CStr(mNroSequencial) & ","
            wSql = wSql & "$[" & mCodArea & "],"
            wSql = wSql & "$[" & mNomeEmpresa & "],"
            wSql = wSql & "$[" & mNomeCargo & "],"
            wSql = wSql & "$[" & mCidade & "],"
            wSql = wSql & "$[" & mEstado & "],"
            wSql = wSql & "$[" & mPais & "],"
            ' The INSERT treats only blank dates as missing. Any other text is passed to the @
            ' placeholder as it stands.
            If Trim(mDataAdmissao) = "" Then
                wSql = wSql & "NULL,"
            Else
                wSql = wSql & "@" & mDataAdmissao & ","
            End If
            If Trim(mDataSaida) = "" Then
                wSql = wSql & "NULL,"
            Else
                wSql = wSql & "@" & mDataSaida & ","
            End If
            wSql = wSql & "$[" & mCodMotivoSaida & "],"
            wSql = wSql & "$[" & mObservacao & "],"
            wSql = wSql & "%" & CStr(mStatus) & ","
            wSql = wSql & "$[" & mObservacao1 & "],"
            wSql = wSql & "$[" & mObservacao2 & "],"
            wSql = wSql & "$[" & mObservacao3 & "],"
            wSql = wSql & "$[" & mObservacao4 & "],"
            wSql = wSql & "$[" & mObservacao5 & "])"

        Else
            wSql = "UPDATE CRL_EXPERIENCIA SET "
            wSql = wSql & "CodArea =$[" & mCodArea & "],"
            wSql = wSql & "NomeEmpresa =$[" & mNomeEmpresa & "],"
            wSql = wSql & "NomeCargo =$[" & mNomeCargo & "],"
            wSql = wSql & "Cidade =$[" & mCidade & "],"
            wSql = wSql & "Estado =$[" & mEstado & "],"
            wSql = wSql & "Pais =$[" & mPais & "],"
            ' The UPDATE uses a stricter test than the INSERT. Any text that IsDate6 does not
            ' accept as a date clears the column to NULL instead of being sent.
            If Not IsDate6(mDataAdmissao) Then
                wSql = wSql & "DataAdmissao = NULL,"
            Else
                wSql = wSql & "DataAdmissao = @" & mDataAdmissao & ","
            End If
            If Not IsDate6(mDataSaida) Then
                wSql = wSql & "DataSaida = NULL,"
            Else
                wSql = wSql & "DataSaida = @" & mDataSaida & ","
            End If
            wSql = wSql & "CodMotivoSaida =$[" & mCodMotivoSaida & "],"
            wSql = wSql & "Observacao =$[" & mObservacao & "],"
            wSql = wSql & "Status =%" & CStr(mStatus) & ","
            wSql = wSql & "Observacao1 =$[" & mObservacao1 & "],"
            wSql = wSql & "Observacao2 =$[" & mObservacao2 & "],"
            wSql = wSql & "Observacao3 =$[" & mObservacao3 & "],"
            wSql = wSql & "Observacao4 =$[" & mObservacao4 & "],"
            wSql = wSql & "Observacao5 =$[" & mObservacao5 & "]"

            wSql = wSql & " WHERE "

            ' The key columns are only used to find the row and are never changed, so renumbering
            ' a row requires Exclui followed by an insert.
            wSql = wSql & " CodPessoa = %" & CStr(mCodPessoa)
            wSql = wSql & " AND NroSequencial = %" & CStr(mNroSequencial)
        End If

        With oSQL

            If Not .CR_Traduz(wSql, False) Then
                wResp = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

            ' A failure during execution jumps to trata_erro, where the user may choose to retry.
            mCnx.Execute(.CR_SQLGerado)

        End With

        mRetorno = 0

fim:

        Exit Sub

trata_erro:

        ' When the error dialog returns 4, the whole statement is rebuilt and executed again. Any
        ' other answer ends the call with Retorno 2.
        If CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)) = 4 Then
            Resume monta_sql
        End If

        mRetorno = 2
        Resume fim

    End Sub

    ''' <summary>
    ''' Needs the database type set through BDClasse. Without it, error 1020 is reported and the
    ''' Integer default 0 is returned.
    ''' </summary>
    Public Function CalcNroRegs() As Integer
        On Error GoTo trata_erro
        Dim wSql As String
        Dim wResp As Short

        'Inicializações
        wSql = ""

        'Se tipo do banco nao estiver definido
        If mTipoBanco = -1 Then
            wResp = oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
            Exit Function
        End If

        wSql = "SELECT COUNT(*) AS C "

        With oSQL

            If Not .CR_Traduz(wSql, False) Then
                wResp = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
                Exit Function
            End If

        End With

fim:

        Exit Function

trata_erro:

        wResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume fim

    End Function

    ''' <summary>
    ''' Copies the current recordset row into the fields and turns NULL columns into "" or 0, so the
    ''' properties never hold DBNull. It expects the column set of MontaSet's query, including
    ''' cadDenominacao.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo trata_erro
        Dim wResp As Short

        ' Guards against being called before MontaSet or after the end of the recordset. Both
        ' cases give Retorno 1.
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

        If IsDBNull(mDset.Fields("CodArea").Value) Then
            mCodArea = ""
        Else
            mCodArea = mDset.Fields("CodArea").Value
        End If

        If IsDBNull(mDset.Fields("NomeEmpresa").Value) Then
            mNomeEmpresa = ""
        Else
            mNomeEmpresa = mDset.Fields("NomeEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("NomeCargo").Value) Then
            mNomeCargo = ""
        Else
            mNomeCargo = mDset.Fields("NomeCargo").Value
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

        If IsDBNull(mDset.Fields("DataAdmissao").Value) Then
            mDataAdmissao = ""
        Else
            mDataAdmissao = mDset.Fields("DataAdmissao").Value
        End If

        If IsDBNull(mDset.Fields("DataSaida").Value) Then
            mDataSaida = ""
        Else
            mDataSaida = mDset.Fields("DataSaida").Value
        End If

        If IsDBNull(mDset.Fields("CodMotivoSaida").Value) Then
            mCodMotivoSaida = ""
        Else
            mCodMotivoSaida = mDset.Fields("CodMotivoSaida").Value
        End If

        If IsDBNull(mDset.Fields("Observacao").Value) Then
            mObservacao = ""
        Else
            mObservacao = mDset.Fields("Observacao").Value
        End If

        ' Concatenating "0" in front makes a NULL Status become "0", and Option Strict Off then
        ' converts the string to Short. Example: NULL gives 0, and 3 gives "03", which gives 3.
        mStatus = 0 & mDset.Fields("Status").Value

        ' This column comes from the AREA left join. It is NULL when CodArea has no matching area,
        ' which leaves Denominacao empty.
        If IsDBNull(mDset.Fields("cadDenominacao").Value) Then
            mDenominacao = ""
        Else
            mDenominacao = mDset.Fields("cadDenominacao").Value
        End If

        If IsDBNull(mDset.Fields("Observacao1").Value) Then
            mObservacao1 = ""
        Else
            mObservacao1 = mDset.Fields("Observacao1").Value
        End If

        If IsDBNull(mDset.Fields("Observacao2").Value) Then
            mObservacao2 = ""
        Else
            mObservacao2 = mDset.Fields("Observacao2").Value
        End If

        If IsDBNull(mDset.Fields("Observacao3").Value) Then
            mObservacao3 = ""
        Else
            mObservacao3 = mDset.Fields("Observacao3").Value
        End If

        If IsDBNull(mDset.Fields("Observacao4").Value) Then
            mObservacao4 = ""
        Else
            mObservacao4 = mDset.Fields("Observacao4").Value
        End If

        If IsDBNull(mDset.Fields("Observacao5").Value) Then
            mObservacao5 = ""
        Else
            mObservacao5 = mDset.Fields("Observacao5").Value
        End If

        ' Reached only when every column was copied. A conversion error midway jumps to trata_erro
        ' and may leave the fields partly updated.
        mRetorno = 0
        Exit Sub

trata_erro:

        wResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the row identified by the current CodPessoa and NroSequencial. It needs no prior
    ''' BuscaChave and does not check the connection. Deleting a key that is missing is not detected
    ''' here.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo trata_erro

        Dim wSql As String
        Dim wResp As Short
        'Exclui registro atual
        wSql = "DELETE FROM CRL_EXPERIENCIA"
        wSql = wSql & " WHERE "
        wSql = wSql & " CodPessoa = %" & CStr(mCodPessoa)
        wSql = wSql & " AND NroSequencial = %" & CStr(mNroSequencial)

        With oSQL

            If Not .CR_Traduz(wSql, False) Then
                wResp = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If

            mCnx.Execute(.CR_SQLGerado)

        End With

        mRetorno = 0

fim:
        Exit Sub

trata_erro:

        wResp = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Moves to the next row of the MontaSet result and loads it. Retorno 1 signals the end, so
    ''' callers loop until Retorno is no longer 0.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors are ignored here, so a failure inside MoveNext can still fall through to the EOF
        ' check.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        ' Only the recordset reference is released. The connection set through BDConexao is left
        ' to the caller.
        mDset = Nothing
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Runs the same cleanup whether or not disposing is True.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
