Option Strict Off
Option Explicit On

Friend Class o76CstHistAgend
    Implements IDisposable

    Private Const ctObj As String = "o76CstHistAgend"

    ''' <summary>
    ''' Both flags are set by BuscaChave. mChaveExiste records whether the key row was found, and
    ''' mBuscaChave records that the lookup finished. Salva refuses to run until mBuscaChave is
    ''' True, and then uses mChaveExiste to choose between insert and update.
    ''' </summary>
    Private mChaveExiste As Boolean
    Private mBuscaChave As Boolean

    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' MontaSet opens this recordset and LeProximo walks it, while sMoveDados copies its current
    ''' row into the fields below. AgendamentoValido and BuscaChave declare their own local
    ''' recordsets, so they leave this cursor where it is.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Result code of the last MontaSet, Salva, Exclui, sMoveDados or LeProximo call. 0 means
    ''' success, 1 means no row (an empty result or the end of the set), and 2 means an error
    ''' already shown through oErr.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet lists every history row for the person, company and branch in date and
    ''' time order. When False, it narrows the query to the single row that matches the full key.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' Stays -1 from the constructor until BDClasse is assigned. While it is -1, MontaSet,
    ''' BuscaChave and AgendamentoValido show error 1020 and stop.
    ''' </summary>
    Private mTipoBanco As Short


    ''' <summary>
    ''' CodPessoa, CodEmpresa, NroFilial, CodAgendamento, DataRegistro and HoraRegistro together
    ''' form the key used in the WHERE clauses of BuscaChave, the update in Salva, and Exclui.
    ''' </summary>
    Private mCodPessoa As Integer
    Private mCodEmpresa As String
    Private mNroFilial As Short
    Private mCodAgendamento As String
    Private mDataRegistro As String
    Private mHoraRegistro As String
    Private mObservacao1 As String
    Private mObservacao2 As String
    Private mObservacao3 As String
    Private mObservacao4 As String
    Private mCodUsuario As String
    ''' <summary>
    ''' Filled only from the joined type table in MontaSet; no statement writes it back.
    ''' </summary>
    Private mDenominacao As String

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property



    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks whether one more booking of type mCodAgendamento on mDataRegistro fits the type's
    ''' daily and hourly limits. pRetVerif returns 1 or 2 for the daily limit, 3 or 4 for the hourly
    ''' limit (the even code when the type's action field is nonzero), or 5 after a runtime error.
    ''' The function returns False for codes 1 to 4 and True otherwise, including on error.
    ''' </summary>
    Public Function AgendamentoValido(ByRef pRetVerif As Short) As Boolean
        On Error GoTo L2

        Dim COMPHORA_INICIO As String
        Dim COMPHORA_FIM As String
        Dim lNroMaxAgDia As Short
        Dim lContAgDia As Short
        Dim lNroMaxAgHora As Short
        Dim lContAgHora As Short
        Dim lAcaoAgMaxDia As Short
        Dim lAcaoAgMaxHora As Short
        Dim sSQL As String

        COMPHORA_INICIO = ""
        COMPHORA_FIM = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            AgendamentoValido = False
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            AgendamentoValido = False
            Exit Function
        End If

        ' Reset only after the connection and database-type checks, so an early exit leaves the
        ' caller's value unchanged.
        pRetVerif = 0

        Dim lAchouMaxDia As Short
        Dim lAchouMaxHora As Short
        lAchouMaxDia = 0
        lAchouMaxHora = 0

        ' The count is not filtered by CodPessoa, so every person's bookings of this type, on this
        ' date and in this branch, count towards the limits.
        sSQL = "SELECT H.CodPessoa, H.HoraRegistro, T.NroMaxAgDia, T.AcaoAgMaxDia, T.NroMaxAgHora, T.AcaoAgMaxHora"
        sSQL = sSQL & " FROM CST_HIST_AGENDAMENTO H, CST_TIPO_AGENDAMENTO T"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " H.CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND H.NroFilial = %" & mNroFilial
        sSQL = sSQL & " AND H.CodAgendamento =$[" & mCodAgendamento & "]"
        sSQL = sSQL & " AND H.DataRegistro = @" & mDataRegistro
        sSQL = sSQL & " AND H.CodEmpresa =T.CodEmpresa"
        sSQL = sSQL & " AND H.NroFilial = T.NroFilial"
        sSQL = sSQL & " AND H.CodAgendamento =T.Codigo"

        ' This local recordset hides the class field, so the set built by MontaSet survives this
        ' call.
        Dim mDset As ADODB.Recordset
        ' The query text marks string, numeric and date values with $[ ], % and @. It runs only if
        ' oSQL.CR_Traduz accepts it; otherwise error 1019 is shown together with the generated
        ' SQL.
        If oSQL.CR_Traduz(sSQL, False) Then
            mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            GoTo L1
        End If

        ' With no existing bookings neither limit can be reached, so the booking is accepted with
        ' pRetVerif still 0.
        If mDset.EOF Then
            AgendamentoValido = True
            GoTo L1
        End If

        ' Builds the hour window from the first two characters, assuming hhmm text. For "1430" the
        ' minutes are "30", giving a window of "1400" to "1459". For "1400" the first branch gives
        ' the same window.
        If Mid(mHoraRegistro, 3, 2) = "00" Then ''hh00
            COMPHORA_INICIO = mHoraRegistro
            COMPHORA_FIM = Mid(mHoraRegistro, 1, 2) & "59"
        Else
            COMPHORA_INICIO = Mid(mHoraRegistro, 1, 2) & "00"
            COMPHORA_FIM = Mid(mHoraRegistro, 1, 2) & "59"
        End If

        lContAgDia = 0
        lContAgHora = 0

        ' Limits and actions come from the type table. Because the join pairs each history row
        ' with its own type, the first row's values apply to all rows. A null limit becomes 0,
        ' which later disables that check.
        If IsDBNull(mDset.Fields("NroMaxAgDia").Value) Then
            lNroMaxAgDia = 0
        Else
            lNroMaxAgDia = mDset.Fields("NroMaxAgDia").Value
        End If

        If IsDBNull(mDset.Fields("AcaoAgMaxDia").Value) Then
            lAcaoAgMaxDia = 0
        Else
            lAcaoAgMaxDia = mDset.Fields("AcaoAgMaxDia").Value
        End If


        If IsDBNull(mDset.Fields("NroMaxAgHora").Value) Then
            lNroMaxAgHora = 0
        Else
            lNroMaxAgHora = mDset.Fields("NroMaxAgHora").Value
        End If

        If IsDBNull(mDset.Fields("AcaoAgMaxHora").Value) Then
            lAcaoAgMaxHora = 0
        Else
            lAcaoAgMaxHora = mDset.Fields("AcaoAgMaxHora").Value
        End If

        ' Every row counts towards the day total. Only rows whose HoraRegistro falls inside the
        ' window, compared as text, count towards the hour total.
        Do While Not mDset.EOF

            lContAgDia = lContAgDia + 1

            If (mDset.Fields("HoraRegistro").Value >= COMPHORA_INICIO) And (mDset.Fields("HoraRegistro").Value <= COMPHORA_FIM) Then
                lContAgHora = lContAgHora + 1
            End If

            mDset.MoveNext()


        Loop

        ' A zero limit converts to False, so the check is skipped. Example: with a limit of 3 and
        ' 3 existing bookings, 3 >= 3, so the limit is reached. Action 0 then yields code 1 and
        ' any other action yields 2.
        If lNroMaxAgDia Then
            If lContAgDia >= lNroMaxAgDia Then
                If lAcaoAgMaxDia = 0 Then
                    lAchouMaxDia = 1
                Else
                    lAchouMaxDia = 2
                End If
            End If
        End If

        If lNroMaxAgHora Then
            If lContAgHora >= lNroMaxAgHora Then
                If lAcaoAgMaxHora = 0 Then
                    lAchouMaxHora = 3
                Else
                    lAchouMaxHora = 4
                End If
            End If
        End If

        ' The results take precedence in this order: daily code 2, then hourly 4, then daily 1,
        ' then hourly 3. If both limits are hit, with day action 0 and hour action 1, the result
        ' is 4.
        If lAchouMaxDia = 2 Then
            pRetVerif = 2
            AgendamentoValido = False
        Else
            If lAchouMaxHora = 4 Then
                pRetVerif = 4
                AgendamentoValido = False
            Else
                If lAchouMaxDia = 1 Then
                    pRetVerif = 1
                    AgendamentoValido = False
                Else
                    If lAchouMaxHora = 3 Then
                        pRetVerif = 3
                        AgendamentoValido = False
                    Else
                        AgendamentoValido = True
                    End If
                End If
            End If
        End If


L1:
        ' The normal path and the error path both end here, closing the local recordset.
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        Exit Function
' A runtime error is shown but the booking is still reported as valid; pRetVerif 5 is the only
' sign of the failure.
L2:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        AgendamentoValido = True
        pRetVerif = 5
        Resume L1
    End Function



    Public Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property


    Public Property CodAgendamento() As String
        Get
            CodAgendamento = mCodAgendamento
        End Get
        Set(ByVal Value As String)
            mCodAgendamento = Value
        End Set
    End Property


    Public Property DataRegistro() As String
        Get
            DataRegistro = mDataRegistro
        End Get
        Set(ByVal Value As String)
            mDataRegistro = Value
        End Set
    End Property


    Public Property HoraRegistro() As String
        Get
            HoraRegistro = mHoraRegistro
        End Get
        Set(ByVal Value As String)
            mHoraRegistro = Value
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


    Public Property CodUsuario() As String
        Get
            CodUsuario = mCodUsuario
        End Get
        Set(ByVal Value As String)
            mCodUsuario = Value
        End Set
    End Property


    ''' <summary>
    ''' Assigning a connection also sets mTotalSet to True. To make MontaSet fetch a single row,
    ''' TotalSet must be assigned False after this.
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
    ''' Opens mDset for the current person, company and branch, joined to the booking type to get
    ''' Denominacao, then loads the first row through sMoveDados. Retorno is 1 when nothing matches
    ''' and 2 on any error.
    ''' </summary>
    Public Sub MontaSet()
        On Error GoTo L0

        Dim sSQL As String

        sSQL = ""

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Any set left from an earlier call is closed first, so each call starts again from the
        ' first row.
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset

        sSQL = "SELECT CST_HIST_AGENDAMENTO.*, CST_TIPO_AGENDAMENTO.Denominacao"
        sSQL = sSQL & " FROM CST_HIST_AGENDAMENTO, CST_TIPO_AGENDAMENTO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CST_HIST_AGENDAMENTO.CodPessoa = %" & mCodPessoa
        sSQL = sSQL & " AND CST_HIST_AGENDAMENTO.CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND CST_HIST_AGENDAMENTO.NroFilial = %" & mNroFilial
        sSQL = sSQL & " AND CST_HIST_AGENDAMENTO.CodAgendamento = CST_TIPO_AGENDAMENTO.Codigo"
        sSQL = sSQL & " AND CST_HIST_AGENDAMENTO.CodEmpresa = CST_TIPO_AGENDAMENTO.CodEmpresa"
        sSQL = sSQL & " AND CST_HIST_AGENDAMENTO.NroFilial = CST_TIPO_AGENDAMENTO.NroFilial"

        ' Single-row mode adds the rest of the key. List mode orders by date and then time, so
        ' LeProximo walks the history in chronological order.
        If mTotalSet = False Then
            sSQL = sSQL & " AND CodAgendamento =$[" & mCodAgendamento & "]"
            sSQL = sSQL & " AND DataRegistro = @" & mDataRegistro
            sSQL = sSQL & " AND HoraRegistro =$[" & mHoraRegistro & "]"
        Else
            sSQL = sSQL & " ORDER BY DataRegistro, HoraRegistro ASC"
        End If

        If oSQL.CR_Traduz(sSQL, False) Then
            mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: MontaSet", 0)
            mRetorno = 2
            Exit Sub
        End If

        ' An empty result returns before sMoveDados, so the fields keep the values they had before
        ' the call.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub

L0:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Looks up the row with the full six-column key and returns True if it exists, changing only
    ''' mChaveExiste and mBuscaChave among the fields. A failed translation or a runtime error
    ''' leaves mBuscaChave False and returns False, which blocks a later Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo L2

        Dim sSQL As String

        sSQL = ""
        mBuscaChave = False

        BuscaChave = False

        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        sSQL = "SELECT * FROM CST_HIST_AGENDAMENTO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodPessoa = %" & mCodPessoa
        sSQL = sSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND NroFilial = %" & mNroFilial
        sSQL = sSQL & " AND CodAgendamento =$[" & mCodAgendamento & "]"
        sSQL = sSQL & " AND DataRegistro = @" & mDataRegistro
        sSQL = sSQL & " AND HoraRegistro =$[" & mHoraRegistro & "]"

        Dim mDset As ADODB.Recordset
        If oSQL.CR_Traduz(sSQL, False) Then
            mDset = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: BuscaChave", 0)
            GoTo L1
        End If

        If mDset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        mBuscaChave = True

L1:
        mDset = Nothing
        Exit Function
L2:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume L1

    End Function

    ''' <summary>
    ''' Writes the current field values. pModo 1 inserts, and is allowed only when BuscaChave found
    ''' no row (otherwise error 15). Any other pModo updates, and is allowed only when the row
    ''' exists (otherwise error 45). Retorno is 0 on success and 2 on failure.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo L3

        Dim Modo As Short
        Dim sSQL As String

        sSQL = ""

        ' BuscaChave must have completed since construction, because its result decides which
        ' statement is allowed. The flags are not cleared here, so a later Salva reuses the same
        ' lookup result.
        If mBuscaChave = False Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mChaveExiste = False Then
            If pModo = 1 Then
                Modo = 1 ' Incluir 
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                Modo = 0 ' Alterar 
            End If
        End If

' Target of the retry in the error handler; the statement is rebuilt from the current fields and
' run again.
L1:
        If Modo = 1 Then
            sSQL = "INSERT INTO CST_HIST_AGENDAMENTO("
            sSQL = sSQL & "CodPessoa,"
            sSQL = sSQL & "CodEmpresa,"
            sSQL = sSQL & "NroFilial,"
            sSQL = sSQL & "CodAgendamento,"
            sSQL = sSQL & "DataRegistro,"
            sSQL = sSQL & "HoraRegistro,"
            sSQL = sSQL & "Observacao1,"
            sSQL = sSQL & "Observacao2,"
            sSQL = sSQL & "Observacao3,"
            sSQL = sSQL & "Observacao4,"
            sSQL = sSQL & "CodUsuario)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "%" & mCodPessoa & ","
            sSQL = sSQL & "$[" & mCodEmpresa & "],"
            sSQL = sSQL & "%" & mNroFilial & ","
            sSQL = sSQL & "$[" & mCodAgendamento & "],"
            ' A blank date is stored as NULL rather than as an empty date literal.
            If Trim(mDataRegistro) = "" Then
                sSQL = sSQL & "NULL,"
            Else
                sSQL = sSQL & "@" & mDataRegistro & ","
            End If
            sSQL = sSQL & "$[" & mHoraRegistro & "],"
            sSQL = sSQL & "$[" & mObservacao1 & "],"
            sSQL = sSQL & "$[" & mObservacao2 & "],"
            sSQL = sSQL & "$[" & mObservacao3 & "],"
            sSQL = sSQL & "$[" & mObservacao4 & "],"
            sSQL = sSQL & "$[" & mCodUsuario & "])"

        Else
            ' Only the four observations and the user change. The key columns stay in the WHERE
            ' clause, so an update cannot move a row to a different key.
            sSQL = "UPDATE CST_HIST_AGENDAMENTO SET "
            sSQL = sSQL & "Observacao1 =$[" & mObservacao1 & "],"
            sSQL = sSQL & "Observacao2 =$[" & mObservacao2 & "],"
            sSQL = sSQL & "Observacao3 =$[" & mObservacao3 & "],"
            sSQL = sSQL & "Observacao4 =$[" & mObservacao4 & "],"
            sSQL = sSQL & "CodUsuario =$[" & mCodUsuario & "]"

            sSQL = sSQL & " WHERE "

            sSQL = sSQL & " CodPessoa = %" & mCodPessoa
            sSQL = sSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
            sSQL = sSQL & " AND NroFilial = %" & mNroFilial
            sSQL = sSQL & " AND CodAgendamento =$[" & mCodAgendamento & "]"
            sSQL = sSQL & " AND DataRegistro = @" & mDataRegistro
            sSQL = sSQL & " AND HoraRegistro =$[" & mHoraRegistro & "]"

        End If

        If oSQL.CR_Traduz(sSQL, False) Then
            mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Salva", 0)
            mRetorno = 2
            Exit Sub
        End If

        mRetorno = 0

L2:
        Exit Sub
L3:
        ' If the error display returns 4, control goes back to L1 and the write is attempted
        ' again. Any other answer sets Retorno to 2 and leaves.
        Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
            Case 4
                Resume L1
        End Select

        mRetorno = 2
        Resume L2

    End Sub
    ''' <summary>
    ''' Copies the current mDset row into the fields, turning nulls into 0 or "". It reads
    ''' Denominacao, which only the MontaSet query returns, so it serves MontaSet and LeProximo.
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
            mCodPessoa = mDset.Fields("CodPessoa").Value
        End If


        If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("CodEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("NroFilial").Value) Then
            mNroFilial = 0
        Else
            mNroFilial = mDset.Fields("NroFilial").Value
        End If
        If IsDBNull(mDset.Fields("CodAgendamento").Value) Then
            mCodAgendamento = ""
        Else
            mCodAgendamento = mDset.Fields("CodAgendamento").Value
        End If
        If IsDBNull(mDset.Fields("DataRegistro").Value) Then
            mDataRegistro = ""
        Else
            mDataRegistro = mDset.Fields("DataRegistro").Value
        End If
        If IsDBNull(mDset.Fields("HoraRegistro").Value) Then
            mHoraRegistro = ""
        Else
            mHoraRegistro = mDset.Fields("HoraRegistro").Value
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
        If IsDBNull(mDset.Fields("CodUsuario").Value) Then
            mCodUsuario = ""
        Else
            mCodUsuario = mDset.Fields("CodUsuario").Value
        End If

        If IsDBNull(mDset.Fields("Denominacao").Value) Then
            mDenominacao = ""
        Else
            mDenominacao = mDset.Fields("Denominacao").Value
        End If

        mRetorno = 0

        Exit Sub
L0:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row matching the full six-column key. A statement that matches no row is not
    ''' reported, and Retorno is still 0.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo L0

        Dim sSQL As String

        sSQL = "DELETE FROM CST_HIST_AGENDAMENTO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " CodPessoa = %" & mCodPessoa
        sSQL = sSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND NroFilial = %" & mNroFilial
        sSQL = sSQL & " AND CodAgendamento =$[" & mCodAgendamento & "]"
        sSQL = sSQL & " AND DataRegistro = @" & mDataRegistro
        sSQL = sSQL & " AND HoraRegistro =$[" & mHoraRegistro & "]"

        If oSQL.CR_Traduz(sSQL, False) Then
            mCnx.Execute(oSQL.CR_SQLGerado, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbNewLine & oSQL.CR_SQLGerado, 16, "Método: Exclui", 0)
            mRetorno = 2
            Exit Sub
        End If

        mRetorno = 0
        Exit Sub

L0:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub
    ''' <summary>
    ''' Advances mDset and loads the next row into the fields. Retorno becomes 1 at the end of the
    ''' set, or when MontaSet never opened one. Runtime errors here are suppressed rather than shown
    ''' through oErr.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
        Else
            mDset.MoveNext()
            If mDset.EOF Then
                mRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If

    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes an open recordset and drops the connection reference; the connection itself is not
    ''' closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        On Error Resume Next
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing

    End Sub

    ''' <summary>
    ''' Sets the starting state: no lookup done, no connection, database type -1, and empty strings.
    ''' Text properties read before MontaSet therefore return "" rather than Nothing, and numeric
    ''' ones return 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        mTipoBanco = -1

        mCodEmpresa = ""
        mCodAgendamento = ""
        mHoraRegistro = ""
        mObservacao1 = ""
        mObservacao2 = ""
        mObservacao3 = ""
        mObservacao4 = ""
        mCodUsuario = ""
        mDenominacao = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not examined, so both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
