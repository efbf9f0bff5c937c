''' <summary>
''' Maps rows of CRL_CONHEC_ESPECIF, keyed by person code and sequence number, onto properties, and
''' reads, inserts, updates and deletes them over an ADODB connection. Each statement is built as
''' text, passed to CR77Lib.oSQL.CR_Traduz, and the resulting CR_SQLGerado is executed. Failures are
''' shown through CR77Lib.oErr.CR_ExibeErros and reported in Retorno as 2, with 0 for success and 1
''' for no row or end of set. MontaSet opens a recordset with the area and type descriptions joined
''' in, sMoveDados copies its current row into the fields, and LeProximo walks the rest. BDConexao
''' and BDClasse must be set before MontaSet or BuscaChave, and Salva depends on BuscaChave having
''' run first for the same key.
''' </summary>
Friend Class o76CVConhecEsp
    Implements IDisposable

    Private Const ctObj As String = "o76CVConhecEsp"

    ''' <summary>
    ''' Set by BuscaChave to whether a row with the current CodPessoa and NroSequencial exists;
    ''' Salva uses it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after BuscaChave has run its query without error; Salva refuses to run while it is
    ''' False.
    ''' </summary>
    Private mBuscaChave As Boolean = False

    Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome of the last MontaSet, sMoveDados, LeProximo, Salva or Exclui: 0 done, 1 no row or
    ''' past the end, 2 error. BuscaChave and BuscaProxRegistro leave it untouched.
    ''' </summary>
    Private mRetorno As Short

    ''' <summary>
    ''' When True MontaSet loads every row of the person ordered by sequence; when False only the
    ''' row matching mNroSequencial.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short

    ''' <summary>
    ''' -1 means no value assigned yet; MontaSet and BuscaChave stop with an error until BDClasse
    ''' sets any other value.
    ''' </summary>
    Private mTipoBanco As Short = -1

    Private mCodPessoa As Integer
    Private mNroSequencial As Short
    Private mCodArea As String = ""
    Private mCodTPConhen As String = ""
    ''' <summary>
    ''' Filled by sMoveDados from the joined TPCONHEN description; Salva does not write it to the
    ''' table.
    ''' </summary>
    Private mDenConhenEsp As String = ""
    Private mDescricao1 As String = ""
    Private mDescricao2 As String = ""
    Private mDescricao3 As String = ""
    Private mDescricao4 As String = ""
    Private mDescricao5 As String = ""
    Private mDescricao6 As String = ""
    Private mDescricao7 As String = ""
    Private mDescricao8 As String = ""
    ''' <summary>
    ''' Filled from the DenArea column of MontaSet's join and exposed read-only through Denominacao.
    ''' </summary>
    Private mDenominacao As String = ""

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal value As Integer)
            mCodPessoa = value
        End Set
    End Property

    Public Property NroSequencial() As Short
        Get
            NroSequencial = mNroSequencial
        End Get
        Set(ByVal value As Short)
            mNroSequencial = value
        End Set
    End Property

    Public Property CodArea() As String
        Get
            CodArea = mCodArea
        End Get
        Set(ByVal value As String)
            mCodArea = value
        End Set
    End Property

    Public Property CodTPConhen() As String
        Get
            CodTPConhen = mCodTPConhen
        End Get
        Set(ByVal value As String)
            mCodTPConhen = value
        End Set
    End Property

    Public Property DenConhenEsp() As String
        Get
            DenConhenEsp = mDenConhenEsp
        End Get
        Set(ByVal value As String)
            mDenConhenEsp = value
        End Set
    End Property

    Public Property Descricao1() As String
        Get
            Descricao1 = mDescricao1
        End Get
        Set(ByVal value As String)
            mDescricao1 = value
        End Set
    End Property

    Public Property Descricao2() As String
        Get
            Descricao2 = mDescricao2
        End Get
        Set(ByVal value As String)
            mDescricao2 = value
        End Set
    End Property

    Public Property Descricao3() As String
        Get
            Descricao3 = mDescricao3
        End Get
        Set(ByVal value As String)
            mDescricao3 = value
        End Set
    End Property

    Public Property Descricao4() As String
        Get
            Descricao4 = mDescricao4
        End Get
        Set(ByVal value As String)
            mDescricao4 = value
        End Set
    End Property

    Public Property Descricao5() As String
        Get
            Descricao5 = mDescricao5
        End Get
        Set(ByVal value As String)
            mDescricao5 = value
        End Set
    End Property

    Public Property Descricao6() As String
        Get
            Descricao6 = mDescricao6
        End Get
        Set(ByVal value As String)
            mDescricao6 = value
        End Set
    End Property

    Public Property Descricao7() As String
        Get
            Descricao7 = mDescricao7
        End Get
        Set(ByVal value As String)
            mDescricao7 = value
        End Set
    End Property

    Public Property Descricao8() As String
        Get
            Descricao8 = mDescricao8
        End Get
        Set(ByVal value As String)
            mDescricao8 = value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal value As ADODB.Connection)
            mCnx = New ADODB.Connection
            mCnx = value
            ' Assigning a connection switches to full-set mode, so a caller wanting a single row
            ' must set TotalSet to False after BDConexao, not before.
            mTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal value As Boolean)
            mTotalSet = value
        End Set
    End Property

    ''' <summary>
    ''' Any value other than -1 lets MontaSet and BuscaChave proceed.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal value As Short)
            mTipoBanco = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the next free sequence number for the person passed in, not mCodPessoa: the highest
    ''' existing NroSequencial plus one, or 1 when the person has no rows. For example, existing
    ''' numbers 1, 2 and 5 give 6. Returns -1 when CR_Traduz rejects the query; after a runtime
    ''' error the message is shown and the function returns whatever value it held at that point.
    ''' </summary>
    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short

        On Error GoTo Trata_Erro

        Dim sSQL As String
        Dim rs As ADODB.Recordset
        Dim oSQL As CRSql80.CRSql
        Dim iResp As Short

        sSQL = "SELECT MAX(NroSequencial) as M FROM CRL_CONHEC_ESPECIF"

        BuscaProxRegistro = -1

        sSQL = sSQL & " WHERE CodPessoa =%" & pCodPess

        oSQL = CR77Lib.oSQL

        ' The text goes through CR_Traduz and only its CR_SQLGerado is executed; on rejection the
        ' translator's message and the generated text are shown together.
        If oSQL.CR_Traduz(sSQL, False) Then
            rs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            iResp = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: BuscaProxRegistro", 0)
            Exit Function
        End If

        oSQL = Nothing

        ' MAX over no matching rows gives a NULL value rather than no row, so both branches must
        ' map to the first sequence number, 1.
        If rs.EOF Then
            BuscaProxRegistro = 1
        ElseIf IsDBNull(rs.Fields("M").Value) Then
            BuscaProxRegistro = 1
        Else
            BuscaProxRegistro = rs.Fields("M").Value + 1
        End If

Err_Continue:

        ' Reached on both the normal path and, through Resume, the error path, so the recordset is
        ' closed either way.
        If Not rs Is Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
        rs = Nothing

        Exit Function

Trata_Erro:

        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaProxRegistro", 0)

        Resume Err_Continue

    End Function

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal value As Short)
            mOrdemSet = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the row or rows for mCodPessoa into mDset and copies the first into the fields. Needs
    ''' a connection and BDClasse set; either missing gives Retorno 2 without a query.
    ''' </summary>
    Public Sub MontaSet()

        On Error GoTo Trata_Erro

        Dim sSQL As String = ""
        Dim oSQL As CRSql80.CRSql
        Dim iResp As Short

        If mCnx Is Nothing Then
            iResp = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            iResp = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' The previous recordset reference is replaced, so any LeProximo walk in progress restarts
        ' on the new query's rows.
        mDset = Nothing
        mDset = New ADODB.Recordset

        ' Both joins are LEFT joins, so a row whose CodArea or CodTpConhen has no match is still
        ' returned, with DenArea or DenConhenEsp null.
        sSQL = "SELECT CE.*, A.cadDenominacao As DenArea, B.cadDenominacao As DenConhenEsp"
        sSQL = sSQL & " FROM ((CRL_CONHEC_ESPECIF CE LEFT JOIN AREA A "
        sSQL = sSQL & " ON CE.CodArea=A.cadCodDetAssunto NULL)"
        sSQL = sSQL & " LEFT JOIN TPCONHEN B "
        sSQL = sSQL & " ON CE.CodTpConhen=B.cadCodDetAssunto NULL)"
        sSQL = sSQL & " WHERE CE.CodPessoa = %" & mCodPessoa

        ' Single-row mode filters on the sequence number; full-set mode instead orders by it so
        ' LeProximo visits rows in ascending sequence.
        If Not mTotalSet Then
            sSQL = sSQL & " AND CE.NroSequencial = %" & mNroSequencial
        Else
            sSQL = sSQL & " ORDER BY CE.NroSequencial ASC"
        End If

        oSQL = CR77Lib.oSQL

        If oSQL.CR_Traduz(sSQL, False) Then
            mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            iResp = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If

        oSQL = Nothing

        ' With no rows Retorno becomes 1 and the fields keep whatever values they held before this
        ' call.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

Trata_Erro:

        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    ''' <summary>
    ''' Looks up the row for the current mCodPessoa and mNroSequencial and records in mChaveExiste
    ''' whether it exists; this is the step Salva requires beforehand.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo Trata_Erro

        Dim sSQL As String = ""
        Dim ors As ADODB.Recordset
        Dim oSQL As CRSql80.CRSql
        Dim iResp As Short

        ' Both flags are cleared first, so a failed or rejected lookup leaves Salva blocked until
        ' a later lookup succeeds.
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            iResp = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            iResp = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        sSQL = "SELECT * FROM CRL_CONHEC_ESPECIF"
        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " CodPessoa = %" & mCodPessoa
        sSQL = sSQL & " AND NroSequencial = %" & mNroSequencial

        oSQL = CR77Lib.oSQL

        If oSQL.CR_Traduz(sSQL, False) Then
            ors = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            iResp = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            GoTo Err_Continue
        End If

        oSQL = Nothing

        If ors.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

        BuscaChave = True

Err_Continue:

        If Not ors Is Nothing AndAlso ors.State <> ADODB.ObjectStateEnum.adStateClosed Then ors.Close()
        ors = Nothing

        Exit Function

Trata_Erro:

        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False

        Resume Err_Continue

    End Function

    ''' <summary>
    ''' pModo 1 inserts and requires that BuscaChave found no row; any other value updates and
    ''' requires that the row exists. For example, no row found and pModo 2 shows error 45 and sets
    ''' Retorno 2 without touching the table. Values come from the fields as the caller set them.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo Trata_Erro

        Dim pSQL As String = ""
        Dim oSQL As CRSql80.CRSql
        Dim iResp As Short
        Dim IncluindoRegistro As Short
        If Not mBuscaChave Then
            iResp = CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        If Not mChaveExiste Then
            If pModo = 1 Then
                IncluindoRegistro = 1
            Else
                iResp = CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                iResp = CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                IncluindoRegistro = 0
            End If
        End If

' The error handler can resume here, rebuilding and executing the same statement again from the
' current field values.
Grava:

        If IncluindoRegistro = 1 Then
            pSQL = "INSERT INTO CRL_CONHEC_ESPECIF("
            pSQL = pSQL & "CodPessoa,"
            pSQL = pSQL & "NroSequencial,"
            pSQL = pSQL & "CodArea,"
            pSQL = pSQL & "Descricao1,"
            pSQL = pSQL & "Descricao2,"
            pSQL = pSQL & "Descricao3,"
            pSQL = pSQL & "Descricao4,"
            pSQL = pSQL & "Descricao5,"
            pSQL = pSQL & "Descricao6,"
            pSQL = pSQL & "Descricao7,"
            pSQL = pSQL & "Descricao8,"
            pSQL = pSQL & "CodTPConhen)"
            pSQL = pSQL & " VALUES ("
            ' Numbers are written with a "%" prefix and text inside "$[...]", the form CR_Traduz
            ' receives in every statement here; the field values are inserted as they stand.
            pSQL = pSQL & "%" & mCodPessoa & ","
            pSQL = pSQL & "%" & mNroSequencial & ","
            pSQL = pSQL & "$[" & mCodArea & "],"
            pSQL = pSQL & "$[" & mDescricao1 & "],"
            pSQL = pSQL & "$[" & mDescricao2 & "],"
            pSQL = pSQL & "$[" & mDescricao3 & "],"
            pSQL = pSQL & "$[" & mDescricao4 & "],"
            pSQL = pSQL & "$[" & mDescricao5 & "],"
            pSQL = pSQL & "$[" & mDescricao6 & "],"
            pSQL = pSQL & "$[" & mDescricao7 & "],"
            pSQL = pSQL & "$[" & mDescricao8 & "],"
            pSQL = pSQL & "$[" & mCodTPConhen & "])"
        Else
            ' The key columns stay in the WHERE clause only, so an update never changes CodPessoa
            ' or NroSequencial.
            pSQL = "UPDATE CRL_CONHEC_ESPECIF SET "
            pSQL = pSQL & "CodArea =$[" & mCodArea & "],"
            pSQL = pSQL & "Descricao1 =$[" & mDescricao1 & "],"
            pSQL = pSQL & "Descricao2 =$[" & mDescricao2 & "],"
            pSQL = pSQL & "Descricao3 =$[" & mDescricao3 & "],"
            pSQL = pSQL & "Descricao4 =$[" & mDescricao4 & "],"
            pSQL = pSQL & "Descricao5 =$[" & mDescricao5 & "],"
            pSQL = pSQL & "Descricao6 =$[" & mDescricao6 & "],"
            pSQL = pSQL & "Descricao7 =$[" & mDescricao7 & "],"
            pSQL = pSQL & "Descricao8 =$[" & mDescricao8 & "],"
            pSQL = pSQL & "CodTPConhen =$[" & mCodTPConhen & "]"
            pSQL = pSQL & " WHERE "

            pSQL = pSQL & " CodPessoa = %" & mCodPessoa
            pSQL = pSQL & " AND NroSequencial = %" & mNroSequencial
        End If

        oSQL = CR77Lib.oSQL

        If oSQL.CR_Traduz(pSQL, False) Then
            ' Executed with -1 as options and no recordset kept, since INSERT and UPDATE return no
            ' rows.
            mCnx.Execute(oSQL.CR_SQLGerado, System.Reflection.Missing.Value, -1)
        Else
            iResp = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If

        oSQL = Nothing

        mRetorno = 0

Err_Continue:

        Exit Sub

Trata_Erro:

        ' When CR_ExibeErros returns 4 the statement is rebuilt and run again from Grava; any
        ' other return falls through to Retorno 2.
        Select Case CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0))
            Case 4
                Resume Grava
            Case Else
        End Select

        mRetorno = 2

        Resume Err_Continue

    End Sub

    ''' <summary>
    ''' Copies the current mDset row into the fields, turning null numeric columns into 0 and null
    ''' text columns into "". It reads DenArea and DenConhenEsp, which only MontaSet's joined query
    ''' provides, and is called by MontaSet and LeProximo.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        Dim iResp As Short

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        ElseIf mDset.EOF Then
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

        If IsDBNull(mDset.Fields("CodTPConhen").Value) Then
            mCodTPConhen = ""
        Else
            mCodTPConhen = mDset.Fields("CodTPConhen").Value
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

        ' Concatenating with "" turns a DBNull from an unmatched join into an empty string without
        ' a separate null check.
        mDenominacao = "" & mDset.Fields("DenArea").Value
        mDenConhenEsp = "" & mDset.Fields("DenConhenEsp").Value

        mRetorno = 0

        Exit Sub

Trata_Erro:

        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row with the current mCodPessoa and mNroSequencial. It needs no prior
    ''' BuscaChave, and a key with no row still ends with Retorno 0, because a DELETE that matches
    ''' nothing raises no error.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo Trata_Erro

        Dim pSQL As String = ""
        Dim oSQL As CRSql80.CRSql
        Dim iResp As Short

        pSQL = "DELETE FROM CRL_CONHEC_ESPECIF"

        'Where
        pSQL = pSQL & " WHERE "

        pSQL = pSQL & " CodPessoa = %" & mCodPessoa
        pSQL = pSQL & " AND NroSequencial = %" & mNroSequencial
        oSQL = CR77Lib.oSQL

        If oSQL.CR_Traduz(pSQL, False) Then
            mCnx.Execute(oSQL.CR_SQLGerado, System.Reflection.Missing.Value, -1)
        Else
            iResp = CR77Lib.oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2
            Exit Sub
        End If

        oSQL = Nothing

        mRetorno = 0

        Exit Sub

Trata_Erro:

        iResp = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances mDset one row and copies it into the fields; Retorno 1 marks the end. A caller
    ''' typically sets full-set mode, calls MontaSet, then reads properties and calls LeProximo
    ''' while Retorno is 0.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors here are not shown; a failed MoveNext is only seen through the EOF test or
        ' through sMoveDados.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            ' sMoveDados sets Retorno to 0 on success or 2 if reading a column fails.
            sMoveDados()
        End If

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Drops the references to the recordset and to the connection that was supplied through
    ''' BDConexao.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDset = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Dispose(True) runs Class_Terminate_VB6, releasing the recordset and connection references
    ''' held by this object.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
