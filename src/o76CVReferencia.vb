Option Strict Off
Option Explicit On
''' <summary>
''' Reads, inserts, updates and deletes rows of the CRL_REFERENCIA table, whose key is the pair
''' CodPessoa plus NroSequencial, keeping one row's columns in private fields that are exposed as
''' properties. Each statement is built as text with markers and passed to oSQL.CR_Traduz, and the
''' CR_SQLGerado it produces is what runs on the connection given through BDConexao; failures are
''' shown through oErr.CR_ExibeErros, and most methods record the outcome in Retorno. A caller sets
''' BDConexao and BDClasse first, then the key properties. MontaSet then loads one row or, with
''' TotalSet on, all rows of a person, which LeProximo walks one by one. Salva depends on a prior
''' BuscaChave, which records whether the key exists, to choose between INSERT and UPDATE.
''' </summary>
Friend Class o76CVReferencia
    Implements IDisposable

    ''-------------------
    ''| Propriedades: |
    ''-------------------

    'Chaves primarias
    Dim mChaveExiste As Boolean
    ''' <summary>
    ''' mBuscaChave is true only after BuscaChave ran its query to the end, and mChaveExiste then
    ''' tells whether the key was found; Salva refuses to run until the first is true and uses the
    ''' second to pick insert or update.
    ''' </summary>
    Dim mBuscaChave As Boolean

    'BD
    Dim mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and kept open so LeProximo can move through it; sMoveDados
    ''' copies its current row into the fields.
    ''' </summary>
    Dim mDset As ADODB.Recordset
    'Propriedades
    Dim mRetorno As Short
    ''' <summary>
    ''' When true, MontaSet ignores NroSequencial and returns every row for CodPessoa in ascending
    ''' sequence order; it starts false, but setting BDConexao turns it on.
    ''' </summary>
    Dim mTotalSet As Boolean

    'Ordem do RecordSet na montagem
    Dim mOrdemSet As Short

    'Tipo do Banco
    Dim mTipoBanco As Short

    ''------------------------
    ''| Variaveis internas:  |
    ''------------------------
    '.V
    Dim mCodPessoa As Integer
    '.N
    Dim mNroSequencial As Short
    '.T
    Dim mNomeReferencia As String
    '.T
    Dim mNomeCargo As String
    '.T
    Dim mEmpresa As String
    '.T
    Dim mTelefone As String
    '.T
    Dim mRamal As String
    '.T
    Dim mObservacao As String
    '-------------------
    '.Creat properties to current class
    '-------------------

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

    Public Property NomeReferencia() As String
        Get
            NomeReferencia = mNomeReferencia
        End Get
        Set(ByVal Value As String)
            mNomeReferencia = Value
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

    Public Property Empresa() As String
        Get
            Empresa = mEmpresa
        End Get
        Set(ByVal Value As String)
            mEmpresa = Value
        End Set
    End Property

    Public Property Telefone() As String
        Get
            Telefone = mTelefone
        End Get
        Set(ByVal Value As String)
            mTelefone = Value
        End Set
    End Property

    Public Property Ramal() As String
        Get
            Ramal = mRamal
        End Get
        Set(ByVal Value As String)
            mRamal = Value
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

    '-------------------
    '.Creating properties
    '-------------------

    Public Property BDConexao() As ADODB.Connection

        '.get object
        Get
            BDConexao = mCnx
        End Get

        '.set object
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
            ' Assigning a connection always switches to whole-set mode, so a caller wanting a
            ' single row must set TotalSet to False after BDConexao, not before.
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        '00-Done
        '01-Record Not Found
        '02-Unrecovered Error
        Get
            Retorno = mRetorno
        End Get
    End Property

    '-Monta todo SET?
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    '-Tipo da base de dados
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            ' mTipoBanco starts at -1 in New, and MontaSet, BuscaChave and CalcNroRegs refuse to
            ' run until this is set to another value.
            mTipoBanco = Value
        End Set
    End Property

    '-Campo de Ordem do SET
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    Public Sub MontaSet()

        On Error GoTo MontaSet_Err

        Dim PSql As String
        PSql = ""

        'Falta o Conexao
        If mCnx Is Nothing Then
            oErr.CR_ExibeErros((1002), "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        'Falta o BD
        If (mTipoBanco = -1) Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        'Cria SELECT SQL
        PSql = "SELECT * FROM CRL_REFERENCIA"

        PSql = PSql & " WHERE "
        ' For example, CodPessoa 7 and NroSequencial 2 with TotalSet off give "SELECT * FROM
        ' CRL_REFERENCIA WHERE  CodPessoa = %7 AND NroSequencial = %2", which CR_Traduz turns into
        ' the statement that is executed.
        PSql = PSql & " CodPessoa = %" & mCodPessoa
        ' With TotalSet on, only CodPessoa filters the rows, and the ordering makes LeProximo
        ' return them by ascending NroSequencial.
        If Not mTotalSet Then
            PSql = PSql & " AND NroSequencial = %" & mNroSequencial
        Else
            PSql = PSql & " ORDER BY NroSequencial ASC"
        End If

        With oSQL
            ' A false return from CR_Traduz means no usable statement; its message and generated
            ' SQL are shown and nothing is executed.
            If Not .CR_Traduz(PSql, False) Then
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            Else
                'Abre RecSet
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            End If
        End With

        'Nada encontrado?
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'Move dados para propriedades
        Call sMoveDados()

        Exit Sub

MontaSet_Err:
        ' The generated SQL is appended to the method name so the shown error includes the
        ' statement that failed.
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet" & "  " & oSQL.CR_SQLGerado, 0)
        mRetorno = 2

    End Sub

    Public Function BuscaChave() As Boolean

        On Error GoTo Err_BuscaChave

        Dim PSql As String
        PSql = ""
        Dim mDsetLoc As ADODB.Recordset

        'Inicio
        mBuscaChave = False
        ' mBuscaChave starts false, so any early exit below leaves Salva blocked until a complete
        ' search succeeds.
        BuscaChave = False

        '.Exige conexao
        If mCnx Is Nothing Then
            oErr.CR_ExibeErros((1002), "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        '.Exige banco
        If (mTipoBanco = -1) Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If


        '.SQL de busca
        PSql = "SELECT * FROM CRL_REFERENCIA"
        PSql = PSql & " WHERE "
        PSql = PSql & " CodPessoa = %" & mCodPessoa
        ' Always searches by the full key, regardless of TotalSet, and uses a local recordset so
        ' the set opened by MontaSet is left untouched.
        PSql = PSql & " AND NroSequencial = %" & mNroSequencial

        With oSQL
            If Not .CR_Traduz(PSql, False) Then
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo BuscaChave_Fim
            Else
                '.Busca registro
                mDsetLoc = mCnx.Execute(.CR_SQLGerado, , 0)
            End If
        End With

        '.Nada encontrado?
        If mDsetLoc.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            '.existe
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Only reached after the query ran, so mBuscaChave becomes true whether or not the row
        ' exists.
        mBuscaChave = True
        BuscaChave = mChaveExiste

        '.Fim
BuscaChave_Fim:
        mDsetLoc = Nothing
        Exit Function

        '.Erro
Err_BuscaChave:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' The error path clears the search flag and resumes at the common exit that releases the
        ' local recordset.
        Resume BuscaChave_Fim

    End Function

    ''' <summary>
    ''' pModo 1 requests an insert and any other value an update; the request must agree with the
    ''' last BuscaChave result, e.g. key found with pModo 0 gives UPDATE, key found with pModo 1 is
    ''' rejected with error 15, and key absent with pModo 0 with error 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Const mModo_Inclusao As Short = 1
        Const mModo_Edicao As Short = 0

        On Error GoTo Salva_err

        Dim PSql As String
        PSql = ""
        Dim vModo As Short

        '.Busca efetuada?
        If Not mBuscaChave Then
            oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        '.OK?
        If Not mChaveExiste Then
            If pModo = 1 Then
                vModo = mModo_Inclusao
            Else
                oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            Else
                vModo = mModo_Edicao
            End If
        End If

' Target of the retry branch in the error handler, so a retry rebuilds and re-executes the
' statement using the vModo already chosen.
Salva_Grava:
        '.Inclusao
        If vModo = mModo_Inclusao Then

            'Cria SQL..
            PSql = "INSERT INTO CRL_REFERENCIA("
            PSql = PSql & "CodPessoa,"
            PSql = PSql & "NroSequencial,"
            PSql = PSql & "NomeReferencia,"
            PSql = PSql & "NomeCargo,"
            PSql = PSql & "Empresa,"
            PSql = PSql & "Telefone,"
            PSql = PSql & "Ramal,"
            PSql = PSql & "Observacao)"

            PSql = PSql & " VALUES ("
            PSql = PSql & "%" & mCodPessoa & ","
            PSql = PSql & "%" & mNroSequencial & ","
            ' Text values are passed inside $[ ] markers while the numeric keys carry a % prefix;
            ' CR_Traduz handles both when generating the final SQL.
            PSql = PSql & "$[" & mNomeReferencia & "],"
            PSql = PSql & "$[" & mNomeCargo & "],"
            PSql = PSql & "$[" & mEmpresa & "],"
            PSql = PSql & "$[" & mTelefone & "],"
            PSql = PSql & "$[" & mRamal & "],"
            PSql = PSql & "$[" & mObservacao & "])"

        Else

            'UPDATE
            PSql = "UPDATE CRL_REFERENCIA SET "
            ' The key columns are not changed; they only select the row in the WHERE clause.
            PSql = PSql & "NomeReferencia =$[" & mNomeReferencia & "],"
            PSql = PSql & "NomeCargo =$[" & mNomeCargo & "],"
            PSql = PSql & "Empresa =$[" & mEmpresa & "],"
            PSql = PSql & "Telefone =$[" & mTelefone & "],"
            PSql = PSql & "Ramal =$[" & mRamal & "],"
            PSql = PSql & "Observacao =$[" & mObservacao & "]"

            PSql = PSql & " WHERE "
            PSql = PSql & " CodPessoa = %" & mCodPessoa
            PSql = PSql & " AND NroSequencial = %" & mNroSequencial

        End If

        '.Traduz
        With oSQL
            If Not .CR_Traduz(PSql, False) Then
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                'Executa SQL
                mCnx.Execute(.CR_SQLGerado)
            End If
        End With

        ' Retorno 0 is set only after Execute returns without raising an error.
        mRetorno = 0

        '.Fim
Salva_fim:
        Exit Sub

        '.Erro
Salva_err:
        ' The value returned by the error display decides the outcome: vbRetry resumes at
        ' Salva_Grava, and any other answer sets Retorno 2 and ends.
        Select Case CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0))
            Case vbRetry
                Resume Salva_Grava
        End Select
        mRetorno = 2
        Resume Salva_fim

    End Sub

    Public Function CalcNroRegs() As Integer

        On Error GoTo CalcNroRegs_err

        Dim PSql As String
        PSql = ""

        '.Falta o BD
        If (mTipoBanco = -1) Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
            Exit Function
        End If

        'Cria SELECT SQL
        PSql = "SELECT COUNT(*) AS C "

        '.Traduz
        With oSQL
            If Not .CR_Traduz(PSql, False) Then
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
                Exit Function
            End If
        End With

CalcNroRegs_fim:
        Exit Function

CalcNroRegs_err:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume CalcNroRegs_fim

    End Function

    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short

        On Error GoTo BuscaProxRegistro_Err

        Dim PSql As String
        Dim mDsetLoc As ADODB.Recordset

        PSql = "SELECT MAX(NroSequencial) as M FROM CRL_REFERENCIA"
        ' -1 remains the result when translation fails or any error is raised, including one from
        ' a missing connection, since mCnx is not checked here.
        BuscaProxRegistro = -1

        ' Filters by the argument pCodPess, not by the CodPessoa property.
        PSql = PSql & " WHERE CodPessoa = %" & pCodPess

        '.Traduz
        With oSQL
            If Not .CR_Traduz(PSql, False) Then
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
                Exit Function
            Else
                mDsetLoc = mCnx.Execute(.CR_SQLGerado, , 0)
            End If
        End With

        'Nada encontrado?
        If mDsetLoc.EOF Then
            ' A person with no rows yields MAX as NULL, so both checks give 1; otherwise the
            ' result is the maximum plus one, e.g. existing 1, 2 and 5 give 6, while a maximum of
            ' 32767 overflows Short and ends in the error path with -1.
            BuscaProxRegistro = 1
        ElseIf IsDBNull(mDsetLoc.Fields("M").Value) Then
            BuscaProxRegistro = 1
        Else
            BuscaProxRegistro = mDsetLoc.Fields("M").Value + 1
        End If
        '.Fim
BuscaProxRegistro_Fim:
        mDsetLoc = Nothing
        Exit Function

        '.Erro
BuscaProxRegistro_Err:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
        Resume BuscaProxRegistro_Fim

    End Function
    ''' <summary>
    ''' Copies the current row into the fields, replacing NULL numbers with 0 and NULL text with "",
    ''' and also overwrites CodPessoa and NroSequencial with the row's key so a later Salva or
    ''' Exclui acts on the loaded row.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDados_err

        'Não há RecSet?
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        'Nada encontrado?
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        '.CodPessoa
        If IsDBNull(mDset.Fields("CodPessoa").Value) Then
            mCodPessoa = 0
        Else
            mCodPessoa = mDset.Fields("CodPessoa").Value
        End If

        '.NroSequencial
        If IsDBNull(mDset.Fields("NroSequencial").Value) Then
            mNroSequencial = 0
        Else
            mNroSequencial = mDset.Fields("NroSequencial").Value
        End If

        '.NomeReferencia
        If IsDBNull(mDset.Fields("NomeReferencia").Value) Then
            mNomeReferencia = ""
        Else
            mNomeReferencia = mDset.Fields("NomeReferencia").Value
        End If

        '.NomeCargo
        If IsDBNull(mDset.Fields("NomeCargo").Value) Then
            mNomeCargo = ""
        Else
            mNomeCargo = mDset.Fields("NomeCargo").Value
        End If

        '.Empresa
        If IsDBNull(mDset.Fields("Empresa").Value) Then
            mEmpresa = ""
        Else
            mEmpresa = mDset.Fields("Empresa").Value
        End If

        '.Telefone
        If IsDBNull(mDset.Fields("Telefone").Value) Then
            mTelefone = ""
        Else
            mTelefone = mDset.Fields("Telefone").Value
        End If

        '.Ramal
        If IsDBNull(mDset.Fields("Ramal").Value) Then
            mRamal = ""
        Else
            mRamal = mDset.Fields("Ramal").Value
        End If

        '.Observacao
        If IsDBNull(mDset.Fields("Observacao").Value) Then
            mObservacao = ""
        Else
            mObservacao = mDset.Fields("Observacao").Value
        End If

        ' Retorno 0 only when every column was read; a missing column or failed conversion jumps
        ' to the handler, sets 2 and leaves the fields partly updated.
        mRetorno = 0

        '.Fim
MoveDados_Fim:
        Exit Sub

        'Erro
MoveDados_err:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        GoTo MoveDados_Fim

    End Sub

    ''' <summary>
    ''' Deletes the row for the current key without requiring BuscaChave first; Retorno 0 follows
    ''' any Execute that raises no error, whether or not a row matched.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo Delete_err

        Dim PSql As String
        PSql = "DELETE FROM CRL_REFERENCIA"

        '.Cria SELECT para pk's
        PSql = PSql & " WHERE "
        PSql = PSql & " CodPessoa = %" & mCodPessoa
        PSql = PSql & " AND NroSequencial = %" & mNroSequencial

        '.Traduz
        With oSQL
            If Not .CR_Traduz(PSql, False) Then
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            Else
                mCnx.Execute(.CR_SQLGerado)
            End If
        End With

        '.Fim
        mRetorno = 0
        Exit Sub

        'Erro
Delete_err:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    Public Sub LeProximo()

        ' Errors are ignored here, so a failed MoveNext falls through to the EOF check instead of
        ' reaching a handler.
        On Error Resume Next

        'Não há RecSet?
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        ' Advances through the set opened by MontaSet; past the last row, EOF gives Retorno 1 and
        ' the fields keep the last row's values.
        mDset.MoveNext()

        'Nada encontrado?
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'Move dados
        Call sMoveDados()

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    '------------------------
    '.Set default values on finish
    '------------------------

    Private Sub Class_Terminate_VB6()

        On Error Resume Next
        ' Releases the recordset held since MontaSet; errors during the release are ignored.
        mDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks the database type as unset until BDClasse is assigned.
        mTipoBanco = -1
        mNomeReferencia = ""
        mNomeCargo = ""
        mEmpresa = ""
        mTelefone = ""
        mRamal = ""
        mObservacao = ""
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the same cleanup whether or not disposing is true, since the flag is not checked.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub


End Class
