''' <summary>
''' Maps rows of CRL_OUTRA_EXPERIENCIA, keyed by CodPessoa plus NroSequencial, onto in-memory
''' fields, and reads, inserts, updates and deletes them through a caller-supplied ADODB connection.
''' Each statement is built as text with % and $[ ] markers, passed to CR_Traduz on oSQL, and only
''' run from CR_SQLGerado when that call returns True. The caller sets BDConexao and BDClasse first;
''' MontaSet then loads one row or a person's whole list, and sMoveDados copies the current row into
''' the properties while LeProximo walks the rest. Salva depends on an earlier BuscaChave, whose
''' flags decide between INSERT and UPDATE. Most operations report through Retorno: 0 done, 1 no
''' row, 2 error.
''' </summary>
Friend Class o76CVOutrExp
    Implements IDisposable
    Const ctObj As String = "o76CVOutrExp"
    ''' <summary>
    ''' Set by BuscaChave when the current key already has a row; Salva reads it to choose UPDATE
    ''' over INSERT.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' Set only after BuscaChave has finished its query; Salva refuses to run while this is False.
    ''' </summary>
    Private mBuscaChave As Boolean
    Private mCnx As ADODB.Connection
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome code read through Retorno: 0 success, 1 no row or end of rows, 2 error.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' True makes MontaSet fetch every row of the person in sequence order; False makes it fetch
    ''' only the row matching NroSequencial.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Holds -1 until BDClasse is assigned; MontaSet and BuscaChave stop with an error while it is
    ''' -1.
    ''' </summary>
    Private mTipoBanco As Short

''' <summary>
''' Gives the next free NroSequencial for a person as the highest stored value plus one, or 1 when
''' the person has no rows (EOF or a null MAX). For stored values 1, 2 and 5 it returns 6. It stays
''' -1 when CR_Traduz fails or when an error is raised before a value is assigned, including a MAX
''' of 32767, where the Short result would overflow.
''' </summary>
Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short
    On Error GoTo Trata_Erro
    Dim mSQL As String
    Dim mSet As ADODB.Recordset
    Dim vBanco As CRSql80.CRSql
    mSQL = "SELECT MAX(NroSequencial) as M FROM CRL_OUTRA_EXPERIENCIA"
    BuscaProxRegistro = -1
    mSQL = mSQL & " WHERE CodPessoa =%" & CStr(pCodPess)
    vBanco = oSQL
    If vBanco.CR_Traduz(mSQL, False) Then
        mSet = mCnx.Execute(vBanco.CR_SQLGerado, , 0)
    Else
        oErr.CR_ExibeErros(1019, vBanco.CR_MsgErro & vbCrLf & vBanco.CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
        Exit Function
    End If
    vBanco = Nothing
    If mSet.EOF Then
        BuscaProxRegistro = 1
    Else
        ' MAX over zero rows comes back as one row holding null instead of EOF, so both cases
        ' start numbering at 1.
        If IsDBNull(mSet.Fields("M").Value) Then
            BuscaProxRegistro = 1
        Else
            BuscaProxRegistro = mSet.Fields("M").Value + 1
        End If
    End If
Err_Call:
    mSet = Nothing
    Exit Function
Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)
    ' Resuming at Err_Call releases the recordset while keeping whatever return value was set
    ' before the error.
    Resume Err_Call
End Function

    Private mCodPessoa As Integer
    Private mNroSequencial As Short
    Private mCodArea As String
    Private mDescricao1 As String
    Private mDescricao2 As String
    Private mDescricao3 As String
    Private mDescricao4 As String
    Private mDescricao5 As String
    Private mDescricao6 As String
    Private mDescricao7 As String
    Private mDescricao8 As String

Public Property CodPessoa() As Integer
    Get
        Return mCodPessoa
    End Get
    Set(ByVal vData As Integer)
        mCodPessoa = vData
    End Set
End Property

Public Property NroSequencial() As Short
    Get
        Return mNroSequencial
    End Get
    Set(ByVal vData As Short)
        mNroSequencial = vData
    End Set
End Property

Public Property CodArea() As String
    Get
        Return mCodArea
    End Get
    Set(ByVal vData As String)
        mCodArea = vData
    End Set
End Property

Public Property Descricao1() As String
    Get
        Return mDescricao1
    End Get
    Set(ByVal vData As String)
        mDescricao1 = vData
    End Set
End Property

Public Property Descricao2() As String
    Get
        Return mDescricao2
    End Get
    Set(ByVal vData As String)
        mDescricao2 = vData
    End Set
End Property

Public Property Descricao3() As String
    Get
        Return mDescricao3
    End Get
    Set(ByVal vData As String)
        mDescricao3 = vData
    End Set
End Property

Public Property Descricao4() As String
    Get
        Return mDescricao4
    End Get
    Set(ByVal vData As String)
        mDescricao4 = vData
    End Set
End Property

Public Property Descricao5() As String
    Get
        Return mDescricao5
    End Get
    Set(ByVal vData As String)
        mDescricao5 = vData
    End Set
End Property

Public Property Descricao6() As String
    Get
        Return mDescricao6
    End Get
    Set(ByVal vData As String)
        mDescricao6 = vData
    End Set
End Property

Public Property Descricao7() As String
    Get
        Return mDescricao7
    End Get
    Set(ByVal vData As String)
        mDescricao7 = vData
    End Set
End Property

Public Property Descricao8() As String
    Get
        Return mDescricao8
    End Get
    Set(ByVal vData As String)
        mDescricao8 = vData
    End Set
End Property

Public Property BDConexao() As ADODB.Connection
    Get
        Return mCnx
    End Get
    Set(ByVal vData As ADODB.Connection)
        mCnx = New ADODB.Connection
        mCnx = vData
        ' Assigning a connection switches MontaSet to full-list mode, so TotalSet = False must be
        ' set after BDConexao, not before, to load a single row.
        mTotalSet = True
    End Set
End Property

Public ReadOnly Property Retorno() As Short
    Get
        Return mRetorno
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
''' Opens mDset for the current CodPessoa and, on a hit, copies the first row into the fields
''' through sMoveDados; LeProximo continues from there. With no row, Retorno becomes 1 and the
''' fields keep their earlier values.
''' </summary>
Public Sub MontaSet()
    On Error GoTo Trata_Erro
    Dim mSQL As String
    Dim vBanco As CRSql80.CRSql
    mSQL = ""

    If mCnx Is Nothing Then
        oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
        mRetorno = 2
        Exit Sub
    End If

    If mTipoBanco = -1 Then
        oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
        mRetorno = 2
        Exit Sub
    End If

    ' A fresh recordset is created before the query so a failed run does not leave the previous
    ' person's rows to be walked by LeProximo.
    mDset = Nothing
    mDset = New ADODB.Recordset
    ' The LEFT JOIN to AREA supplies cadDenominacao for Denominacao, so a row whose CodArea has no
    ' matching area is still returned.
    mSQL = "SELECT OE.*, A.cadDenominacao"
    mSQL = mSQL & " FROM (CRL_OUTRA_EXPERIENCIA OE LEFT JOIN AREA A"
    mSQL = mSQL & " ON OE.CodArea=A.cadCodDetAssunto NULL)"

    mSQL = mSQL & " WHERE OE.CodPessoa = %" & CStr(mCodPessoa)
    If Not mTotalSet Then
        mSQL = mSQL & " AND OE.NroSequencial = %" & CStr(mNroSequencial)
    Else
        ' Ascending order lets LeProximo walk a person's rows from the lowest sequence number up.
        mSQL = mSQL & " ORDER BY OE.NroSequencial ASC"
    End If

    vBanco = oSQL
    If vBanco.CR_Traduz(mSQL, False) Then
        mDset = mCnx.Execute(vBanco.CR_SQLGerado, , 0)
    Else
        oErr.CR_ExibeErros(1019, vBanco.CR_MsgErro & vbCrLf & vBanco.CR_SQLGerado, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
    End If
    vBanco = Nothing

    If mDset.EOF Then
        mRetorno = 1
    Else
        Call sMoveDados()
    End If
    Exit Sub
Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mRetorno = 2
End Sub

    Private mDenominacao As String
Public ReadOnly Property Denominacao() As String
    Get
        Return mDenominacao
    End Get
End Property

''' <summary>
''' Looks up the row for the current CodPessoa and NroSequencial and records the result in
''' mChaveExiste and mBuscaChave for Salva. Both flags start False, so a failed lookup blocks Salva.
''' The return value tells whether the lookup ran; whether the row exists is held only in
''' mChaveExiste.
''' </summary>
Public Function BuscaChave() As Boolean
    On Error GoTo Trata_Erro
    Dim mSQL As String
    Dim mSet As ADODB.Recordset
    Dim vBanco As CRSql80.CRSql
    mSQL = ""
    mBuscaChave = False
    BuscaChave = False

    If mCnx Is Nothing Then
        oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
        Exit Function
    End If

    If mTipoBanco = -1 Then
        oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
        Exit Function
    End If

    mSQL = "SELECT * FROM CRL_OUTRA_EXPERIENCIA"
    mSQL = mSQL & " WHERE "
    mSQL = mSQL & " CodPessoa = %" & CStr(mCodPessoa)
    mSQL = mSQL & " AND NroSequencial = %" & CStr(mNroSequencial)

    vBanco = oSQL
    If vBanco.CR_Traduz(mSQL, False) Then
        mSet = mCnx.Execute(vBanco.CR_SQLGerado, , 0)
    Else
        oErr.CR_ExibeErros(1019, vBanco.CR_MsgErro & vbCrLf & vBanco.CR_SQLGerado, 16, "Método: BuscaChave", 0)
        ' Jumping to Err_Call skips setting mBuscaChave, so a translation failure leaves Salva
        ' blocked.
        GoTo Err_Call
    End If
    vBanco = Nothing

    If mSet.EOF Then
        mChaveExiste = False
        BuscaChave = False
    Else
        mChaveExiste = True
        BuscaChave = True
    End If

    mBuscaChave = True

    BuscaChave = True
Err_Call:
    mSet = Nothing
    Exit Function
Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
    mBuscaChave = False
    BuscaChave = False
    Resume Err_Call
End Function

''' <summary>
''' pModo 1 inserts and needs the key to be absent; any other value updates and needs the key to
''' exist. Otherwise errors 45 or 15 are shown, Retorno becomes 2, and nothing is written. The flags
''' are not refreshed after writing, so after an insert the next Salva for the same key still sees
''' the row as missing until BuscaChave is called again.
''' </summary>
Public Sub Salva(ByVal pModo As Short)
    On Error GoTo Trata_Erro
    Dim mSQL As String
    Dim mTipo As Short
    Dim vBanco As CRSql80.CRSql
    mSQL = ""

    If Not mBuscaChave Then
        oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
        mRetorno = 2
        Exit Sub
    End If

    If Not mChaveExiste Then
        If pModo = 1 Then
            mTipo = 1
        Else
            oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If
    Else
        If pModo <> 1 Then
            mTipo = 0
        Else
            oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If
    End If

' Target of the retry in Trata_Erro; mTipo is already decided, so only the statement is rebuilt
' and run again.
Monta_SQL:
    If mTipo = 1 Then
        mSQL = "INSERT INTO CRL_OUTRA_EXPERIENCIA("
        mSQL = mSQL & "CodPessoa,"
        mSQL = mSQL & "NroSequencial,"
        mSQL = mSQL & "CodArea,"
        mSQL = mSQL & "Descricao1,"
        mSQL = mSQL & "Descricao2,"
        mSQL = mSQL & "Descricao3,"
        mSQL = mSQL & "Descricao4,"
        mSQL = mSQL & "Descricao5,"
        mSQL = mSQL & "Descricao6,"
        mSQL = mSQL & "Descricao7,"
        mSQL = mSQL & "Descricao8)"
        mSQL = mSQL & " VALUES ("
        mSQL = mSQL & "%" & CStr(mCodPessoa) & ","
        mSQL = mSQL & "%" & CStr(mNroSequencial) & ","
        mSQL = mSQL & "$[" & mCodArea & "],"
        mSQL = mSQL & "$[" & mDescricao1 & "],"
        mSQL = mSQL & "$[" & mDescricao2 & "],"
        mSQL = mSQL & "$[" & mDescricao3 & "],"
        mSQL = mSQL & "$[" & mDescricao4 & "],"
        mSQL = mSQL & "$[" & mDescricao5 & "],"
        mSQL = mSQL & "$[" & mDescricao6 & "],"
        mSQL = mSQL & "$[" & mDescricao7 & "],"
        mSQL = mSQL & "$[" & mDescricao8 & "])"
    Else
        ' The key columns appear only in the WHERE clause, so an update cannot move a row to
        ' another person or sequence number.
        mSQL = "UPDATE CRL_OUTRA_EXPERIENCIA SET "
        mSQL = mSQL & "CodArea =$[" & mCodArea & "],"
        mSQL = mSQL & "Descricao1 =$[" & mDescricao1 & "],"
        mSQL = mSQL & "Descricao2 =$[" & mDescricao2 & "],"
        mSQL = mSQL & "Descricao3 =$[" & mDescricao3 & "],"
        mSQL = mSQL & "Descricao4 =$[" & mDescricao4 & "],"
        mSQL = mSQL & "Descricao5 =$[" & mDescricao5 & "],"
        mSQL = mSQL & "Descricao6 =$[" & mDescricao6 & "],"
        mSQL = mSQL & "Descricao7 =$[" & mDescricao7 & "],"
        mSQL = mSQL & "Descricao8 =$[" & mDescricao8 & "]"
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " CodPessoa = %" & CStr(mCodPessoa)
        mSQL = mSQL & " AND NroSequencial = %" & CStr(mNroSequencial)
    End If

    vBanco = oSQL
    If vBanco.CR_Traduz(mSQL, False) Then
        mCnx.Execute(vBanco.CR_SQLGerado)
    Else
        oErr.CR_ExibeErros(1019, vBanco.CR_MsgErro & vbCrLf & vBanco.CR_SQLGerado, 16, "Método: Salva", 0)
        mRetorno = 2
        Exit Sub
    End If
    vBanco = Nothing
    mRetorno = 0

Err_Call:
    Exit Sub
Trata_Erro:
    ' When the error dialog returns 4, the whole statement is rebuilt and executed again; any
    ' other answer ends with Retorno 2.
    If CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)) = 4 Then Resume Monta_SQL
    mRetorno = 2
    Resume Err_Call
End Sub

''' <summary>
''' Copies the current mDset row into the fields, turning null numbers into 0 and null text into "",
''' so the properties never return null. Retorno is 0 after a copy and 1 when there is no recordset
''' or it is at EOF.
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

    If IsDBNull(mDset.Fields("Descricao1").Value) Then
        mDescricao1 = ""
     Else
        mDescricao1 = mDset.Fields("Descricao1").Value
     End If

    If IsDBNull(mDset.Fields("Descricao2").Value) Then
        mDescricao2 = ""
     Else
        mDescricao2 = mDset.Fields("Descricao2").Value
     End If

    If IsDBNull(mDset.Fields("Descricao3").Value) Then
        mDescricao3 = ""
     Else
        mDescricao3 = mDset.Fields("Descricao3").Value
     End If

    If IsDBNull(mDset.Fields("Descricao4").Value) Then
        mDescricao4 = ""
     Else
        mDescricao4 = mDset.Fields("Descricao4").Value
     End If

    If IsDBNull(mDset.Fields("Descricao5").Value) Then
        mDescricao5 = ""
     Else
        mDescricao5 = mDset.Fields("Descricao5").Value
     End If

    If IsDBNull(mDset.Fields("Descricao6").Value) Then
        mDescricao6 = ""
     Else
        mDescricao6 = mDset.Fields("Descricao6").Value
     End If

    If IsDBNull(mDset.Fields("Descricao7").Value) Then
        mDescricao7 = ""
     Else
        mDescricao7 = mDset.Fields("Descricao7").Value
     End If

    If IsDBNull(mDset.Fields("Descricao8").Value) Then
        mDescricao8 = ""
     Else
        mDescricao8 = mDset.Fields("Descricao8").Value
     End If

    ' cadDenominacao comes from the joined AREA table, which MontaSet's query is the only one here
    ' to select.
    mDenominacao = "" & mDset.Fields("cadDenominacao").Value

    mRetorno = 0
    Exit Sub
Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mRetorno = 2
End Sub

''' <summary>
''' Deletes the row for the current CodPessoa and NroSequencial. It does not check mCnx or
''' BuscaChave first, so a missing connection surfaces only as a runtime error and Retorno 2.
''' </summary>
Public Sub Exclui()
    On Error GoTo Trata_Erro
    Dim mSQL As String
    Dim vBanco As CRSql80.CRSql
    mSQL = "DELETE FROM CRL_OUTRA_EXPERIENCIA"
    mSQL = mSQL & " WHERE "
    mSQL = mSQL & " CodPessoa = %" & CStr(mCodPessoa)
    mSQL = mSQL & " AND NroSequencial = %" & CStr(mNroSequencial)

    vBanco = oSQL
    If vBanco.CR_Traduz(mSQL, False) Then
        mCnx.Execute(vBanco.CR_SQLGerado)
    Else
        oErr.CR_ExibeErros(1019, vBanco.CR_MsgErro & vbCrLf & vBanco.CR_SQLGerado, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub
    End If
    vBanco = Nothing

    mRetorno = 0
    Exit Sub
Trata_Erro:
    oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mRetorno = 2
End Sub

''' <summary>
''' Advances mDset and loads the next row; Retorno 1 marks the end, so callers loop while Retorno is
''' 0. Errors raised here, including from sMoveDados' own setup, are skipped rather than reported.
''' </summary>
Public Sub LeProximo()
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
''' <summary>
''' Drops the references to the recordset and connection without closing them; the connection came
''' from the caller through BDConexao.
''' </summary>
Private Sub Class_Terminate_VB6()
    On Error Resume Next
    mDset = Nothing
    mCnx = Nothing
End Sub
Public Sub New()
    MyBase.New()
    mChaveExiste = False
    mBuscaChave = False
    mCnx = Nothing
    mDset = Nothing
    ' -1 marks the database type as not yet set, which MontaSet and BuscaChave test before
    ' querying.
    mTipoBanco = -1
    mCodArea = ""
    mDescricao1 = ""
    mDescricao2 = ""
    mDescricao3 = ""
    mDescricao4 = ""
    mDescricao5 = ""
    mDescricao6 = ""
    mDescricao7 = ""
    mDescricao8 = ""
    mDenominacao = ""
    Class_Initialize_VB6()
End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' The disposing flag is ignored; both entry points only release the references held in mDset
    ''' and mCnx.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' No finalizer is declared in this class, so this call only follows the standard dispose
        ' pattern.
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
