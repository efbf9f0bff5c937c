''' <summary>
''' Reads and writes rows of table CST_IDIOMAS, each keyed by CodPessoa plus NroSequencial, with
''' every statement built as marked SQL, translated by CR77Lib.oSQL.CR_Traduz and run on the
''' connection given through BDConexao. BDConexao and BDClasse must be set first; while BDClasse is
''' unset, BuscaChave and MontaSet stop and report an error. To save, the caller fills the
''' properties, calls BuscaChave, then calls Salva with mode 1 to insert or any other mode to
''' update. To read, MontaSet opens a recordset and copies its first row into the properties through
''' sMoveDados, and LeProximo advances one row at a time. Outcomes land in Retorno: 0 success, 1 no
''' row, 2 failure.
''' </summary>
Class o76CVIdiomas
    Implements IDisposable
    '#########################################################################
    'DESCRICAO TABELA IDIOMAS
    'NOME DO BANCO DE DADOS : CADASTRO
    'NOME DA TABELA         : CST_IDIOMAS
    'CHAVE DA TABELA
    'CAMPO                TIPO
    'CodPessoa             Integer      
    'NroSequencial         Integer      
    'CAMPOS DA TABELA
    'DESCRICAO             FORMATO
    'Código do Servidor    Integer      
    'Nº Sequencial         Integer      
    'Idioma                Text         (35)
    'Nível                 Text         (30)
    'Status                Integer      

    Private mChaveExiste As Boolean
    ''' <summary>
    ''' Becomes True only when a BuscaChave query completes, and Salva refuses to run until then;
    ''' nothing here clears it when the key properties change later, so Salva acts on the last
    ''' lookup's result.
    ''' </summary>
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Result code read through Retorno: 0 success, 1 no row found or end of set, 2 error or
    ''' rejected call.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet returns every row of the person ordered by NroSequencial; when False,
    ''' only the row matching NroSequencial. Setting BDConexao forces it to True.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Set by BDClasse; New starts it at -1, which makes BuscaChave, MontaSet and CalcNroRegs stop
    ''' before building SQL.
    ''' </summary>
    Private mTipoBanco As Short

    'CAMPOS da tabela
    Private mCodPessoa As Integer
    Private mNroSequencial As Short
    Private mIdioma As String
    Private mNivel As String
    Private mStatus As Short

    ''' <summary>
    ''' Returns the next free sequence number for a person: the highest NroSequencial plus one, or 1
    ''' when the person has none. Example: stored numbers 1, 2 and 5 give MAX 5, so 6 is returned.
    ''' The result stays -1 when translation fails or an error occurs before it is assigned.
    ''' </summary>
    Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
        Dim mSql As String
        Dim mDSetConta As ADODB.Recordset
        On Error GoTo Trata_Erro

        mSql = "SELECT MAX(NroSequencial) as M FROM CST_IDIOMAS"

        BuscaProxRegistro = -1
        ' Values are embedded with the markers CR_Traduz expects (% before numbers, $[ ] around
        ' text); the translated statement is read back from CR_SQLGerado.
        mSql = mSql & " WHERE CodPessoa =%" & CStr(pCodPess)
        With CR77Lib.oSQL
            If .CR_Traduz(mSql, False) Then
                mDSetConta = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
                Exit Function
            End If
        End With

        ' MAX over no matching rows yields one row holding NULL, so both the EOF and the NULL case
        ' mean the numbering starts at 1.
        If mDSetConta.EOF Then
            BuscaProxRegistro = 1
        Else
            If IsDBNull(mDSetConta.Fields("M").Value) Then
                BuscaProxRegistro = 1
            Else
                BuscaProxRegistro = mDSetConta.Fields("M").Value + 1
            End If
        End If
Fim_Sub:
        ' Closes only a recordset that exists and is open, because the error path can arrive here
        ' before the query ran.
        If Not mDSetConta Is Nothing AndAlso (mDSetConta.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDSetConta.Close()
        mDSetConta = Nothing
        Exit Function
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
        Resume Fim_Sub
    End Function
    ''' <summary>
    ''' Checks whether a row with the current CodPessoa and NroSequencial exists and records the
    ''' answer in mChaveExiste and mBuscaChave, which Salva depends on.
    ''' </summary>
    Function BuscaChave() As Boolean
        Dim mSql As String
        Dim mDSetChave As ADODB.Recordset
        On Error GoTo Trata_Erro

        mSql = ""
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        mSql = "SELECT * FROM CST_IDIOMAS"
        mSql = mSql & " WHERE "
        mSql = mSql & " CodPessoa = %" & CStr(mCodPessoa)
        mSql = mSql & " AND NroSequencial = %" & CStr(mNroSequencial)
        With CR77Lib.oSQL
            If .CR_Traduz(mSql, False) Then
                mDSetChave = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Fim_Sub
            End If
        End With
        If mDSetChave.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If
        ' Marked only after the query finished, so a failed lookup leaves Salva blocked.
        mBuscaChave = True
        BuscaChave = mChaveExiste
Fim_Sub:
        If Not mDSetChave Is Nothing AndAlso (mDSetChave.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDSetChave.Close()
        mDSetChave = Nothing
        Exit Function
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        ' An error also leaves the lookup unmarked, so Salva will reject the next call.
        mBuscaChave = False
        BuscaChave = False
        Resume Fim_Sub
    End Function
    ''' <summary>
    ''' Mode 1 inserts and is allowed only when BuscaChave found no row; any other mode updates and
    ''' is allowed only when the row exists. Example: BuscaChave returned True and Salva(1) is
    ''' called, so error 15 is shown and Retorno becomes 2.
    ''' </summary>
    Sub Salva(ByVal pModo As Short)
        Dim mSql As String
        Dim mModo As Short
        On Error GoTo Trata_Erro

        mSql = ""

        If Not mBuscaChave Then
            CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        If Not mChaveExiste Then
            If pModo = 1 Then
                mModo = 1
            Else
                CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                mModo = 0
            Else
                CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        End If
' Retry point used by the error handler, which rebuilds and resends the same statement.
Reenviar_Alt:
        If mModo = 1 Then
            mSql = "INSERT INTO CST_IDIOMAS("
            mSql = mSql & "CodPessoa,"
            mSql = mSql & "NroSequencial,"
            mSql = mSql & "Nivel,"
            mSql = mSql & "Idioma,"
            mSql = mSql & "Status)"
            mSql = mSql & " VALUES ("
            mSql = mSql & "%" & CStr(mCodPessoa) & ","
            mSql = mSql & "%" & CStr(mNroSequencial) & ","
            mSql = mSql & "$[" & mNivel & "],"
            mSql = mSql & "$[" & mIdioma & "],"
            mSql = mSql & "%" & CStr(mStatus) & ")"
        Else
            mSql = "UPDATE CST_IDIOMAS SET "
            mSql = mSql & "Nivel =$[" & mNivel & "],"
            mSql = mSql & "Idioma =$[" & mIdioma & "],"
            ' The UPDATE writes Status as 1 rather than mStatus, while the INSERT writes mStatus.
            mSql = mSql & "Status =%1"
            mSql = mSql & " WHERE "
            mSql = mSql & " CodPessoa = %" & CStr(mCodPessoa)
            mSql = mSql & " AND NroSequencial = %" & CStr(mNroSequencial)
        End If
        With CR77Lib.oSQL
            If .CR_Traduz(mSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
Fim_Salva:
        Exit Sub
Trata_Erro:
        ' When CR_ExibeErros returns 4 the statement is sent again; any other answer ends with
        ' Retorno 2.
        If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Reenviar_Alt
        End If
        mRetorno = 2
        Resume Fim_Salva
    End Sub

    Function CalcNroRegs() As Integer
        Dim mSql As String
        On Error GoTo Trata_Erro

        mSql = ""

        ' Stops before any SQL is translated while BDClasse has not been set.
        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: CalcNroRegs", 1)
            Exit Function
        End If
        mSql = "SELECT COUNT(*) AS C "
        With CR77Lib.oSQL
            If Not .CR_Traduz(mSql, False) Then
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: CalcNroRegs", 0)
                Exit Function
            End If
        End With
Fim_Sub:
        Exit Function
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume Fim_Sub
    End Function
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(value As Integer)
            mCodPessoa = value
        End Set
    End Property
    Public Property NroSequencial() As Short
        Get
            NroSequencial = mNroSequencial
        End Get
        Set(value As Short)
            mNroSequencial = value
        End Set
    End Property
    Public Property Idioma() As String
        Get
            Idioma = mIdioma
        End Get
        Set(value As String)
            mIdioma = value
        End Set
    End Property

    Public Property Nivel() As String
        Get
            Nivel = mNivel
        End Get
        Set(value As String)
            mNivel = value
        End Set
    End Property
    Public Property Status() As Short
        Get
            Status = mStatus
        End Get
        Set(value As Short)
            mStatus = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the recordset's current row into the fields, turning NULL numbers into 0 and NULL
    ''' text into an empty string; with no recordset or at EOF it sets Retorno to 1 and leaves the
    ''' fields unchanged.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Trata_Erro
        If mDset Is Nothing Then
            mRetorno = 1
            GoTo Fim_MoveDados
        End If
        If mDset.EOF Then
            mRetorno = 1
            GoTo Fim_MoveDados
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
        If IsDBNull(mDset.Fields("Idioma").Value) Then
            mIdioma = ""
        Else
            mIdioma = mDset.Fields("Idioma").Value
        End If
        If IsDBNull(mDset.Fields("Nivel").Value) Then
            mNivel = ""
        Else
            mNivel = mDset.Fields("Nivel").Value
        End If
        If IsDBNull(mDset.Fields("Status").Value) Then
            mStatus = 0
        Else
            mStatus = mDset.Fields("Status").Value
        End If
        mRetorno = 0
Fim_MoveDados:
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Resume Fim_MoveDados
    End Sub

    ''' <summary>
    ''' Setting the connection also switches mTotalSet to True, so TotalSet must be set to False
    ''' after BDConexao if MontaSet should fetch a single row.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(value As ADODB.Connection)
            mCnx = value
            mTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(value As Boolean)
            mTotalSet = value
        End Set
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(value As Short)
            mTipoBanco = value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(value As Short)
            mOrdemSet = value
        End Set
    End Property
    ''' <summary>
    ''' Joins CST_IDIOMAS with NVLIDIOM on Nivel equal to cadCodDetAssunto, so a row whose Nivel has
    ''' no match in NVLIDIOM is not returned. The first row found is loaded into the properties; an
    ''' empty result gives Retorno 1.
    ''' </summary>
    Sub MontaSet()
        Dim mSql As String
        On Error GoTo Trata_Erro

        mSql = ""

        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Any recordset left from an earlier call is closed before a new one replaces it.
        If Not mDset Is Nothing AndAlso (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset
        mSql = "SELECT E.*,A.cadDenominacao FROM CST_IDIOMAS E,NVLIDIOM A"
        mSql = mSql & " WHERE E.Nivel=A.cadCodDetAssunto"
        mSql = mSql & " AND E.CodPessoa = %" & CStr(mCodPessoa)
        ' With TotalSet False the key filter selects at most one row; otherwise all rows of the
        ' person come back in ascending sequence order.
        If Not mTotalSet Then
            mSql = mSql & " AND E.NroSequencial = %" & CStr(mNroSequencial)
        Else
            mSql = mSql & " ORDER BY E.NroSequencial ASC"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(mSql, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        If mDset.EOF Then
            mRetorno = 1
            GoTo Fim_Sub
        End If
        Call sMoveDados()

Fim_Sub:
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet " & CR77Lib.oSQL.CR_SQLGerado, 0)
        mRetorno = 2
        Resume Fim_Sub
    End Sub
    ''' <summary>
    ''' Deletes the row matching the current key properties; a missing connection surfaces as a
    ''' runtime error handled below with Retorno 2.
    ''' </summary>
    Sub Exclui()
        Dim mSql As String
        On Error GoTo Trata_Erro

        mSql = "DELETE FROM CST_IDIOMAS"
        mSql = mSql & " WHERE "
        mSql = mSql & " CodPessoa = %" & CStr(mCodPessoa)
        mSql = mSql & " AND NroSequencial = %" & CStr(mNroSequencial)
        With CR77Lib.oSQL
            If .CR_Traduz(mSql, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        mRetorno = 0
Fim_Sub:
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Resume Fim_Sub
    End Sub
    ''' <summary>
    ''' Moves to the next row of the set opened by MontaSet and loads it; reaching the end sets
    ''' Retorno to 1. Errors here are skipped silently, so Retorno can keep its previous value.
    ''' </summary>
    Sub LeProximo()
        On Error Resume Next    'Evita erros e avisos de Objeto nao inicializado
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        sMoveDados()

    End Sub

    '****
    '* Conversão do Initialize (evento do controle VB6) para o construtor.
    '****
    Private Sub Class_Initialize_VB6()
    End Sub
    '****
    '* Conversão do Terminate (evento do controle VB6) para o destrutor.
    '* Eliminaremos objetos secundários aqui.
    '****
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Only the recordset is released here; the connection given through BDConexao is left
        ' open.
        If Not mDset Is Nothing AndAlso (mDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mDset.Close()
        mDset = Nothing
    End Sub
    '****
    '* Construtor para a conversão de código
    '****
    Public Sub New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 is the value the other methods test for to detect that BDClasse was never set.
        mTipoBanco = -1
        mIdioma = ""
        mNivel = ""
        Call Class_Initialize_VB6()
    End Sub
    '****
    '* Destrutor para a conversão de código
    '****
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Releases the open recordset through Class_Terminate_VB6; SuppressFinalize is called
        ' because the class declares no finalizer work beyond this.
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub
End Class
