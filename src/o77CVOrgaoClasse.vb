' Reads and writes rows of the CRL_ORGAO_CLASSE table keyed by CodPessoa plus NroSequencial, and
' holds one row at a time in its properties. A caller assigns BDConexao and BDClasse and fills the
' key. It then calls MontaSet to load one row, or all of the person's rows, and steps through them
' with LeProximo. To write, it calls BuscaChave and then Salva to insert or update, or Exclui to
' delete. SQL is written with % before numbers, $[...] around text and @ before dates, translated
' by oSql.CR_Traduz and run on the ADO connection. MontaSet, Salva, Exclui and LeProximo leave 0
' (done), 1 (no row) or 2 (failure) in Retorno.
Option Strict Off
Option Explicit On

Imports CRLib80

Imports CRLib80.CR_VBLibrary
Imports CRLib80.CR_Const
Imports ADODB

Friend Class o77CVOrgaoClasse
    Implements System.IDisposable

    Private Const ctObj As String = "o77CVOrgaoClasse"

    'Variáveis de controle de estado do objeto
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave's lookup query has run. Salva refuses to write while it is False,
    ''' so BuscaChave must be called for the current key before every Salva.
    ''' </summary>
    Private mBuscaChave As Boolean

    ''' <summary>
    ''' Connection that every query runs on. It comes from the caller through BDConexao.
    ''' </summary>
    Private mCnx As Connection
    ''' <summary>
    ''' Recordset kept open by MontaSet so LeProximo can move through the remaining rows.
    ''' </summary>
    Private mDset As Recordset

    ''' <summary>
    ''' Outcome code: 0 success, 1 no row or end of set, 2 error.
    ''' </summary>
    Private mRetorno As Short

    ''' <summary>
    ''' True makes MontaSet load every row of the person ordered by NroSequencial. False limits it
    ''' to the row matching the current NroSequencial.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short

    ''' <summary>
    ''' Starts at -1 from the constructor. While it is still -1, MontaSet and BuscaChave stop with
    ''' error 1020.
    ''' </summary>
    Private mTipoBanco As Short

    ''' <summary>
    ''' CodPessoa and NroSequencial together form the row key used by every WHERE clause in this
    ''' class.
    ''' </summary>
    Private mCodPessoa As Integer
    Private mNroSequencial As Short
    Private mCodOrgaoClasse As String
    Private mNomeConselho As String
    Private mNroRegistro As String
    Private mDTEmissao As String
    Private mDTValidade As String
    Private mEstado As String
    Private mTransferencia As Short
    Private mEstTransfer As String
    Private mDTAtualizacao As String
    Private mAprovacao As Short
    Private mObservacao1 As String
    Private mObservacao2 As String
    Private mObservacao3 As String
    Private mObservacao4 As String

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

    Public Property CodOrgaoClasse() As String
        Get
            CodOrgaoClasse = mCodOrgaoClasse
        End Get
        Set(ByVal Value As String)
            mCodOrgaoClasse = Value
        End Set
    End Property

    Public Property NomeConselho() As String
        Get
            NomeConselho = mNomeConselho
        End Get
        Set(ByVal Value As String)
            mNomeConselho = Value
        End Set
    End Property

    Public Property NroRegistro() As String
        Get
            NroRegistro = mNroRegistro
        End Get
        Set(ByVal Value As String)
            mNroRegistro = Value
        End Set
    End Property

    Public Property DTEmissao() As String
        Get
            DTEmissao = mDTEmissao
        End Get
        Set(ByVal Value As String)
            mDTEmissao = Value
        End Set
    End Property

    Public Property DTValidade() As String
        Get
            DTValidade = mDTValidade
        End Get
        Set(ByVal Value As String)
            mDTValidade = Value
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

    Public Property Transferencia() As Short
        Get
            Transferencia = mTransferencia
        End Get
        Set(ByVal Value As Short)
            mTransferencia = Value
        End Set
    End Property

    Public Property EstTransfer() As String
        Get
            EstTransfer = mEstTransfer
        End Get
        Set(ByVal Value As String)
            mEstTransfer = Value
        End Set
    End Property

    Public Property DTAtualizacao() As String
        Get
            DTAtualizacao = mDTAtualizacao
        End Get
        Set(ByVal Value As String)
            mDTAtualizacao = Value
        End Set
    End Property

    Public Property Aprovacao() As Short
        Get
            Aprovacao = mAprovacao
        End Get
        Set(ByVal Value As Short)
            mAprovacao = Value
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

    ''' <summary>
    ''' Returns the next free sequence number for pCodPess as MAX(NroSequencial) + 1, or 1 when the
    ''' person has none. For example, existing numbers 1, 2 and 5 give 6. It returns -1 when
    ''' translation or the query fails. A maximum of 32767 also ends at -1, because 32768 cannot be
    ''' assigned to Short and the error path keeps the preset value. No object state changes.
    ''' </summary>
    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short

        On Error GoTo Trata_Erro

        Dim mSQL As String
        Dim mDs As Recordset

        mSQL = "SELECT MAX(NroSequencial) as M FROM CRL_ORGAO_CLASSE"

        'Atribui valor padrão para o retorno da função
        BuscaProxRegistro = -1

        ' Filters by the parameter, not by mCodPessoa, so the key properties need not be filled
        ' first.
        mSQL = mSQL & " WHERE CodPessoa = %" & pCodPess

        If oSql.CR_Traduz(mSQL, False) Then
            mDs = mCnx.Execute(oSql.CR_SQLGerado, , 0)
        Else
            'Erro de tradução
            Call oErr.CR_ExibeErros(1019, oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
            Exit Function
        End If

        ' MAX over no rows still returns one row holding NULL, so the IsDBNull test is the branch
        ' that handles a person with no records.
        If mDs.EOF Then
            BuscaProxRegistro = 1
        Else
            If IsDBNull(mDs.Fields("M").Value) Then
                BuscaProxRegistro = 1
            Else
                BuscaProxRegistro = mDs.Fields("M").Value + 1
            End If
        End If

L0:
        ' Both the normal path and the error path (through Resume L0) release the recordset here.
        mDs = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
        Resume L0

    End Function


    ''' <summary>
    ''' The setter swaps in the caller's Connection in place of the one it just created, so the
    ''' object uses that caller-owned connection. It also forces mTotalSet to True, so TotalSet must
    ''' be set to False after BDConexao to load a single row.
    ''' </summary>
    Public Property BDConexao() As Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As Connection)
            mCnx = New Connection
            mCnx = Value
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
    ''' Loads rows for the current key into mDset and copies the first one into the properties. For
    ''' example, CodPessoa 10, NroSequencial 2 and TotalSet False produce "WHERE CodPessoa = %10 AND
    ''' NroSequencial = %2". With TotalSet True, the NroSequencial condition is replaced by ORDER BY
    ''' NroSequencial ASC.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo Trata_Erro

        Dim mSQL As String
        Dim mRs As Recordset

        mSQL = ""

        'Esta parte do código é executada conforme o tipo de escrita que está sendo utilizado
        'OBS.: utilizar sempre parenteses e máscaras corretamente
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Verifica se foi fornecido um Banco para o set tratar, depois verifica qual banco foi atribuido
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If


        ' Drops any earlier recordset, so LeProximo always walks the set from the latest call.
        mDset = Nothing
        mDset = New Recordset

        'Monta a Select
        '***************************************************************************************
        'Foi feito antes para poder acompanhar diretamente no código vb se o nome da tabela está de acordo com o dicionário
        'Estes nomes devem ser checados sempre na vizão da AdjMgrINI com o banco de dados escolhido

        mSQL = "SELECT * FROM CRL_ORGAO_CLASSE"

        mSQL = mSQL & " WHERE "

        mSQL = mSQL & " CodPessoa = %" & mCodPessoa

        'Quando o set é montado com apenas um registro
        If Not mTotalSet Then
            mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial
        Else
            'Quando o set é montado com a tabela inteira
            mSQL = mSQL & " ORDER BY NroSequencial ASC"
        End If

        'Aqui acaba a montagem do SQL
        '***************************************************************************************

        'Se tem algum texto no SQL, executa a query
        If oSql.CR_Traduz(mSQL, False) Then
            mDset = mCnx.Execute(oSql.CR_SQLGerado, , 0)
        Else
            'Erro de tradução
            Call oErr.CR_ExibeErros(1019, oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, 16, "Método: MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If


        ' An empty result sets Retorno to 1 and leaves the property values as they were before the
        ' call.
        If mDset.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If

        ' On success Retorno is left by sMoveDados, either 0 or 2 if copying a field fails.
        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Checks whether a row with the current key exists and stores the answer in mChaveExiste,
    ''' which Salva reads. Once the query has run, the function returns True even when no row was
    ''' found. Its result therefore reports that the lookup happened, not that the row exists. It
    ''' returns False only on a missing connection, a missing database class, a translation failure
    ''' or a runtime error.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo Trata_Erro

        Dim mSQL As String
        Dim mRs As Recordset

        mSQL = ""

        'Flag que identifica que esta chamada foi efetuada
        mBuscaChave = False

        'Valor de retorno
        BuscaChave = False

        'Esta parte do código é executada conforme o tipo de escrita que está sendo utilizado
        'OBS.: utilizar sempre parenteses e máscaras corretamente
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Verifica se foi fornecido um Banco para o set tratar, depois verifica qual banco foi atribuido
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Monta a Select
        '***************************************************************************************
        'Foi feito antes para poder acompanhar diretamente no código vb se o nome da tabela está de acordo com o dicionário
        'Estes nomes devem ser checados sempre na vizão da AdjMgrINI com o banco de dados escolhido

        mSQL = "SELECT * FROM CRL_ORGAO_CLASSE"
        mSQL = mSQL & " WHERE "

        mSQL = mSQL & " CodPessoa = %" & mCodPessoa
        mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial

        'Aqui acaba a montagem do SQL
        '***************************************************************************************


        If oSql.CR_Traduz(mSQL, False) Then
            mRs = mCnx.Execute(oSql.CR_SQLGerado, , 0)
        Else
            'Erro de tradução
            Call oErr.CR_ExibeErros(1019, oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            ' A translation failure skips the flag update at the end, so mBuscaChave stays False.
            GoTo L0
        End If


        'Testa se o Set retornado esta vazio (não encontrou o registro)
        If mRs.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Marks that a lookup for this key completed; Salva's first test depends on it.
        mBuscaChave = True
        BuscaChave = True

L0:
        mRs = Nothing

        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume L0

    End Function


    ''' <summary>
    ''' Writes the current properties. pModo 1 asks for INSERT and any other value for UPDATE,
    ''' checked against the last BuscaChave result. If the row is absent and pModo is 1, it inserts.
    ''' If the row is absent and pModo is not 1, it raises error 45. If the row is present and pModo
    ''' is 1, it raises error 15. If the row is present and pModo is not 1, it updates. Retorno ends
    ''' as 0 or 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo Trata_Erro

        Dim mSQL As String

        Dim mModo As Short

        mSQL = ""

        '1o teste: Testa se existe alguma chave no objeto
        If Not mBuscaChave Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        '2o teste: Verifica se a chave pode ser duplicada (se já não está no Banco, em caso de INSERT)
        If Not mChaveExiste Then

            'Chave não existe, verifica se o modo de gravação foi INSERT
            If pModo = 1 Then
                mModo = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

        Else

            If pModo <> 1 Then
                mModo = 0
            Else
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If

        End If


        '3o passo: Montagem do SQL para INSERT ou UPDATE
        ''''''''''''''''''''''''''''''''''''''''''''''
        ''Parte específica dos campos que serão inseridos ou atualizados
L1:
        ' Restart point for the error handler. Because the SQL is rebuilt from mModo on every
        ' pass, a retry always sends the full statement again.
        If mModo = 1 Then

            'Carrega SQL com Insert
            mSQL = "INSERT INTO CRL_ORGAO_CLASSE("

            mSQL = mSQL & "CodPessoa,"
            mSQL = mSQL & "NroSequencial,"
            mSQL = mSQL & "CodOrgaoClasse,"
            mSQL = mSQL & "NomeConselho,"
            mSQL = mSQL & "NroRegistro,"
            mSQL = mSQL & "DTEmissao,"
            mSQL = mSQL & "DTValidade,"
            mSQL = mSQL & "Estado,"
            mSQL = mSQL & "Transferencia,"
            mSQL = mSQL & "EstTransfer,"
            mSQL = mSQL & "DTAtualizacao,"
            mSQL = mSQL & "Aprovacao,"
            mSQL = mSQL & "Observacao1,"
            mSQL = mSQL & "Observacao2,"
            mSQL = mSQL & "Observacao3,"
            mSQL = mSQL & "Observacao4)"

            mSQL = mSQL & " VALUES ("

            mSQL = mSQL & "%" & mCodPessoa & ","
            mSQL = mSQL & "%" & mNroSequencial & ","
            mSQL = mSQL & "$[" & mCodOrgaoClasse & "],"
            mSQL = mSQL & "$[" & mNomeConselho & "],"
            mSQL = mSQL & "$[" & mNroRegistro & "],"
            ' INSERT treats only blank date text as NULL and passes any other text through with @.
            ' UPDATE instead uses IsDate6, so text such as "abc" goes through @ on insert but
            ' becomes NULL on update.
            If Trim(mDTEmissao) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "@" & mDTEmissao & ","
            End If
            If Trim(mDTValidade) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "@" & mDTValidade & ","
            End If
            mSQL = mSQL & "$[" & mEstado & "],"
            mSQL = mSQL & "%" & mTransferencia & ","
            mSQL = mSQL & "$[" & mEstTransfer & "],"
            If Trim(mDTAtualizacao) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "@" & mDTAtualizacao & ","
            End If
            mSQL = mSQL & "%" & mAprovacao & ","
            mSQL = mSQL & "$[" & mObservacao1 & "],"
            mSQL = mSQL & "$[" & mObservacao2 & "],"
            mSQL = mSQL & "$[" & mObservacao3 & "],"
            mSQL = mSQL & "$[" & mObservacao4 & "])"

        Else

            ' The key columns are not in the SET list; CodPessoa and NroSequencial only select the
            ' row in the WHERE clause.
            mSQL = "UPDATE CRL_ORGAO_CLASSE SET "
            mSQL = mSQL & "CodOrgaoClasse =$[" & mCodOrgaoClasse & "],"
            mSQL = mSQL & "NomeConselho =$[" & mNomeConselho & "],"
            mSQL = mSQL & "NroRegistro =$[" & mNroRegistro & "],"

            If Not VBLibrary.VB6Methods.IsDate6(mDTEmissao) Then
                mSQL = mSQL & "DTEmissao = NULL,"
            Else
                mSQL = mSQL & "DTEmissao = @" & mDTEmissao & ","
            End If

            If Not VBLibrary.VB6Methods.IsDate6(mDTValidade) Then
                mSQL = mSQL & "DTValidade = NULL,"
            Else
                mSQL = mSQL & "DTValidade = @" & mDTValidade & ","
            End If

            mSQL = mSQL & "Estado =$[" & mEstado & "],"
            mSQL = mSQL & "Transferencia = %" & mTransferencia & ","
            mSQL = mSQL & "EstTransfer =$[" & mEstTransfer & "],"

            If Not VBLibrary.VB6Methods.IsDate6(mDTAtualizacao) Then
                mSQL = mSQL & "DTAtualizacao = NULL,"
            Else
                mSQL = mSQL & "DTAtualizacao = @" & mDTAtualizacao & ","
            End If

            mSQL = mSQL & "Aprovacao = %" & mAprovacao & ","
            mSQL = mSQL & "Observacao1 =$[" & mObservacao1 & "],"
            mSQL = mSQL & "Observacao2 =$[" & mObservacao2 & "],"
            mSQL = mSQL & "Observacao3 =$[" & mObservacao3 & "],"
            mSQL = mSQL & "Observacao4 =$[" & mObservacao4 & "]"

            mSQL = mSQL & " WHERE "

            mSQL = mSQL & " CodPessoa = %" & mCodPessoa
            mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial

        End If

        'Se tem algum texto no SQL, executa a query
        If oSql.CR_Traduz(mSQL, False) Then
            ' Runs as a command with no recordset returned, so Retorno 0 does not show how many
            ' rows changed.
            mCnx.Execute(oSql.CR_SQLGerado)
        Else
            'Erro de tradução
            Call oErr.CR_ExibeErros(1019, oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If


        mRetorno = 0

L0:
        Exit Sub

Trata_Erro:

        ' If CR_ExibeErros returns 4, the statement is rebuilt and run again from L1. Any other
        ' return ends with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume L1
        End If

        mRetorno = 2
        Resume L0

    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the fields. A NULL numeric column becomes 0 and a NULL
    ''' text or date column becomes "". A non-null date column is stored as the string form of the
    ''' field value. Retorno becomes 1 when there is no set or no current row, 0 after a full copy
    ''' and 2 on error.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'Movendo os dados do recordset para as variáveis do objeto ou propriedades
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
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

        If IsDBNull(mDset.Fields("CodOrgaoClasse").Value) Then
            mCodOrgaoClasse = ""
        Else
            mCodOrgaoClasse = mDset.Fields("CodOrgaoClasse").Value
        End If

        If IsDBNull(mDset.Fields("NomeConselho").Value) Then
            mNomeConselho = ""
        Else
            mNomeConselho = mDset.Fields("NomeConselho").Value
        End If

        If IsDBNull(mDset.Fields("NroRegistro").Value) Then
            mNroRegistro = ""
        Else
            mNroRegistro = mDset.Fields("NroRegistro").Value
        End If

        If IsDBNull(mDset.Fields("DTEmissao").Value) Then
            mDTEmissao = ""
        Else
            mDTEmissao = mDset.Fields("DTEmissao").Value
        End If

        If IsDBNull(mDset.Fields("DTValidade").Value) Then
            mDTValidade = ""
        Else
            mDTValidade = mDset.Fields("DTValidade").Value
        End If

        If IsDBNull(mDset.Fields("Estado").Value) Then
            mEstado = ""
        Else
            mEstado = mDset.Fields("Estado").Value
        End If

        If IsDBNull(mDset.Fields("Transferencia").Value) Then
            mTransferencia = 0
        Else
            mTransferencia = mDset.Fields("Transferencia").Value
        End If

        If IsDBNull(mDset.Fields("EstTransfer").Value) Then
            mEstTransfer = ""
        Else
            mEstTransfer = mDset.Fields("EstTransfer").Value
        End If

        If IsDBNull(mDset.Fields("DTAtualizacao").Value) Then
            mDTAtualizacao = ""
        Else
            mDTAtualizacao = mDset.Fields("DTAtualizacao").Value
        End If

        If IsDBNull(mDset.Fields("Aprovacao").Value) Then
            mAprovacao = 0
        Else
            mAprovacao = mDset.Fields("Aprovacao").Value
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


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Se chegou aqui, tudo bem e retorna 0
        mRetorno = 0

        Exit Sub

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2


    End Sub

    ''' <summary>
    ''' Deletes the row matching the current key. It does not check mBuscaChave or whether the row
    ''' exists. Retorno is 0 whenever the statement ran, even if no row matched.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo Trata_Erro

        Dim mSQL As String

        'Monta SQL para deletar
        mSQL = "DELETE FROM CRL_ORGAO_CLASSE"

        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " CodPessoa = %" & mCodPessoa
        mSQL = mSQL & " AND NroSequencial = %" & mNroSequencial

        If oSql.CR_Traduz(mSQL, False) Then
            mCnx.Execute(oSql.CR_SQLGerado)
        Else
            'Erro de tradução
            Call oErr.CR_ExibeErros(1019, oSql.CR_MsgErro & vbNewLine & oSql.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2
            Exit Sub
        End If


        'Se chegou aqui, retorna 0
        mRetorno = 0
        Exit Sub

Trata_Erro:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    Public Sub LeProximo()

        ' Errors are not reported here. An error raised by MoveNext or EOF does not stop the
        ' method, and execution continues with the next statement.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        ' Advances the recordset to the next row; when that passes the last row, EOF becomes True
        ' and the EOF check that follows sets Retorno 1.
        mDset.MoveNext()

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' Copies the new current row into the properties and sets Retorno to 0 on success.
        Call sMoveDados()

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Releases the recordset and connection references; On Error Resume Next lets it run from both
    ''' Dispose and Finalize without raising.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next

        mDset = Nothing
        mCnx = Nothing

    End Sub
    ''' <summary>
    ''' Text properties start as "", while numeric fields keep their default of 0. The three date
    ''' strings are not set and start as Nothing. Trim treats Nothing as empty, so an INSERT before
    ''' any load writes NULL for those dates.
    ''' </summary>
    Public Sub New()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Inicializa variáveis de controle do objeto
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 forces the caller to assign BDClasse before MontaSet or BuscaChave will run.
        mTipoBanco = -1
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Inicialização das propriedades ou variáveis 
        ' publicas
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        mCodOrgaoClasse = ""
        mNomeConselho = ""
        mNroRegistro = ""
        mEstado = ""
        mEstTransfer = ""
        mObservacao1 = ""
        mObservacao2 = ""
        mObservacao3 = ""
        mObservacao4 = ""
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        Call Class_Initialize_VB6()

    End Sub
    ''' <summary>
    ''' Runs the same cleanup when the object is collected without Dispose having suppressed
    ''' finalization.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Call Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored, so the same reference release happens on every call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub
#End Region


End Class
