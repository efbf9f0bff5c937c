''' <summary>
''' Maps rows of table CRL_CURSO, keyed by CodPessoa and NroSequencial, to private fields exposed as
''' properties, over an ADODB connection assigned through BDConexao. MontaSet runs a query and
''' copies the first row into the fields through sMoveDados, and LeProximo advances the same
''' recordset row by row. Salva only works after BuscaChave, whose flags decide between INSERT and
''' UPDATE. Every statement is built with % and $[ ] markers and passed through
''' CR77Lib.oSQL.CR_Traduz before it is executed. Failures are shown through
''' CR77Lib.oErr.CR_ExibeErros, and the outcome is left in Retorno as 0 (done), 1 (no row) or 2
''' (error).
''' </summary>
Friend Class o76CVCurso
    Implements IDisposable

    '---------------------------------------------
    'DECLARAÇÃO DE VARIÁVEIS E OBJETOS
    '---------------------------------------------
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' Set True only after BuscaChave has actually run its query. It works together with
    ''' mChaveExiste, which records whether that query found a row. Salva reads both flags and does
    ''' not query again, so they describe the key as it was at the last BuscaChave.
    ''' </summary>
    Private mBuscaChave As Boolean
    ''' <summary>
    ''' Supplied by the caller through BDConexao. This class never closes it, and
    ''' Class_Terminate_VB6 leaves it untouched.
    ''' </summary>
    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet. LeProximo moves its cursor forward, and sMoveDados reads the
    ''' current row from it.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome of the last MontaSet, LeProximo, Salva or Exclui. 0 means done, 1 means no current
    ''' row, 2 means an error was shown.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' When True, MontaSet loads every row of mCodPessoa ordered by NroSequencial. When False, it
    ''' loads only the row matching mNroSequencial.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' The constructor sets this to -1, meaning no database type chosen yet. MontaSet, BuscaChave
    ''' and CalcNroRegs refuse to run while it is still -1.
    ''' </summary>
    Private mTipoBanco As Short
    '-----------------------------------
    'DECLARAÇÃO DAS VARIÁVEIS DO OBJETO
    '-----------------------------------
    Private mCodPessoa As Integer
    Private mCodCurso As String
    ''' <summary>
    ''' Together with mCodPessoa, this forms the key used in the WHERE clause of every SELECT,
    ''' UPDATE and DELETE here.
    ''' </summary>
    Private mNroSequencial As Short
    Private mDataInicio As String
    Private mDataTermino As String
    Private mDenominacao As String
    Private mCodArea As String
    Private mEntidade As String
    Private mCidade As String
    Private mEstado As String
    Private mPais As String
    ''' <summary>
    ''' Written to SQL after a # marker, unlike the other numbers, which use %. When read back, it
    ''' passes through CR_fFormataValor.
    ''' </summary>
    Private mCargaHoraria As Double
    Private mSituacao As Short
    Private mObservacao As String
    Private mStatus As Short
    Private mcodTreiCap As String
    Private mmodTreiCap As Short
    Private mtpTreiCap As Short
    Private mObservacao1 As String
    Private mObservacao2 As String
    Private mObservacao3 As String
    Private mCodInstrutor1 As String
    Private mCodInstrutor2 As String
    Private mCodInstrutor3 As String

    '----------------------------------------------
    'DEFINIÇÃO DE PROPRIEDADES PÚBLICAS DO OBJETO
    '----------------------------------------------

    Public Property codTreiCap() As String
        Get
            codTreiCap = mcodTreiCap
        End Get
        Set(ByVal Value As String)
            mcodTreiCap = Value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mCodPessoa = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mCodCurso
        End Get
        Set(ByVal Value As String)
            mCodCurso = Value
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
    Public Property DataInicio() As String
        Get
            DataInicio = mDataInicio
        End Get
        Set(ByVal Value As String)
            mDataInicio = Value
        End Set
    End Property
    Public Property DataTermino() As String
        Get
            DataTermino = mDataTermino
        End Get
        Set(ByVal Value As String)
            mDataTermino = Value
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
        Set(ByVal Value As String)
            mDenominacao = Value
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
    Public Property Entidade() As String
        Get
            Entidade = mEntidade
        End Get
        Set(ByVal Value As String)
            mEntidade = Value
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
    Public Property CargaHoraria() As Double
        Get
            CargaHoraria = mCargaHoraria
        End Get
        Set(ByVal Value As Double)
            mCargaHoraria = Value
        End Set
    End Property
    Public Property Situacao() As Short
        Get
            Situacao = mSituacao
        End Get
        Set(ByVal Value As Short)
            mSituacao = Value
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
    Public Property Status() As Short
        Get
            Status = mStatus
        End Get
        Set(ByVal Value As Short)
            mStatus = Value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------
    'PROPRIEDADE DO OBJETO PARA RECEBER A CONEXAO ATIVA
    '-------------------------------------------------------------------------------------------
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also sets mTotalSet True. A caller who wants a single row
            ' from MontaSet must therefore set TotalSet to False after setting BDConexao, not
            ' before.
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    '--------------------------------------------------------------------------------------------
    'RETORNA O VALOR DA PROPRIEDADE DE CONTROLE
    '--------------------------------------------------------------------------------------------
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property
    ''' <summary>
    ''' Switches MontaSet between loading all rows of the person and loading the single keyed row.
    ''' See mTotalSet.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the database type checked against -1. Until it is set, every query method here shows
    ''' error 1020 and stops.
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


    '-----------------------------------------------------------------------------------------------
    'MONTAGEM DO SET
    '-----------------------------------------------------------------------------------------------
    Public Sub MontaSet()

        ' Any runtime error jumps to Trata_Erro, which shows the error together with the last
        ' generated SQL and sets Retorno to 2.
        On Error GoTo Trata_Erro

        Dim SQL As String
        Dim erro As Short

        SQL = ""

        ' With no connection, the method shows error 1002 and stops with Retorno 2 before any SQL
        ' is built.
        If mCnx Is Nothing Then
            erro = CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            erro = CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Replaces any earlier recordset, so LeProximo starts again from the new result.
        mDset = Nothing
        mDset = New ADODB.Recordset

        SQL = "SELECT * FROM CRL_CURSO"

        SQL = SQL & " WHERE "

        ' Numeric values follow a % marker and text is wrapped in $[ ]. CR_Traduz turns these
        ' markers into the statement that is finally executed.
        SQL = SQL & " CodPessoa = %" & CStr(mCodPessoa)

        ' Example: with CodPessoa 15, NroSequencial 3 and TotalSet False, the text before
        ' translation is "SELECT * FROM CRL_CURSO WHERE  CodPessoa = %15 AND NroSequencial = %3".
        ' With TotalSet True, it ends "CodPessoa = %15 ORDER BY NroSequencial ASC".
        If Not mTotalSet Then
            SQL = SQL & " AND NroSequencial = %" & CStr(mNroSequencial)
        Else
            SQL = SQL & " ORDER BY NroSequencial ASC"
        End If

        With CR77Lib.oSQL

            ' If CR_Traduz returns False, the statement is never executed. Error 1019 is shown
            ' with the translation message and the generated text, and Retorno becomes 2.
            If .CR_Traduz(SQL, False) Then

                mDset = mCnx.Execute(.CR_SQLGerado)

            Else

                erro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: MontaSet", 0)

                mRetorno = 2
                Exit Sub

            End If

        End With

        ' When no row matches, Retorno is 1 and the fields keep whatever values they held before.
        ' Otherwise sMoveDados copies the first row and sets Retorno itself.
        If mDset.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If

        On Error GoTo 0

        Exit Sub

Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet  " & CR77Lib.oSQL.CR_SQLGerado, 0)

        mRetorno = 2

    End Sub
    Public Function BuscaChave() As Boolean

        On Error GoTo Trata_Erro

        Dim SQL As String
        Dim rsDado As ADODB.Recordset
        Dim erro As Short

        SQL = ""
        ' Both flags are cleared first. Any exit before the query completes therefore leaves Salva
        ' blocked.
        mBuscaChave = False
        BuscaChave = False

        ' The early exits here return False and show an error but do not change Retorno.
        If mCnx Is Nothing Then
            erro = CR77Lib.oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            erro = CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        SQL = "SELECT * FROM CRL_CURSO"
        SQL = SQL & " WHERE "
        SQL = SQL & " CodPessoa = %" & CStr(mCodPessoa)
        ' Always filters on both key fields, whatever mTotalSet holds. At most the single keyed
        ' row is tested.
        SQL = SQL & " AND NroSequencial = %" & CStr(mNroSequencial)

        With CR77Lib.oSQL
            If .CR_Traduz(SQL, False) Then

                rsDado = mCnx.Execute(.CR_SQLGerado)

            Else

                erro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: BuscaChave", 0)

                ' On a translation failure, the method skips to TerminaBusca with mBuscaChave
                ' still False.
                GoTo TerminaBusca
            End If
        End With

        ' An empty result means the key is free, so Salva will accept only an insert. A found row
        ' means Salva will accept only an update.
        If rsDado.EOF Then

            mChaveExiste = False
            BuscaChave = False

        Else
            mChaveExiste = True
            BuscaChave = True

        End If

        mBuscaChave = True

TerminaBusca:

        rsDado = Nothing
        Exit Function

Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)

        mBuscaChave = False
        BuscaChave = False
        ' The error path also passes through TerminaBusca, so the local recordset reference is
        ' released on every exit that reaches it.
        Resume TerminaBusca

    End Function
    ''' <summary>
    ''' A pModo of 1 asks for an insert, and any other value asks for an update. The request must
    ''' agree with what the last BuscaChave found.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo Trata_Erro

        Dim SQL As String
        Dim ModoTr As Short
        Dim erro As Short

        SQL = ""

        ' Without a completed BuscaChave, the method shows error 1024 and returns 2.
        If Not mBuscaChave Then
            erro = CR77Lib.oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Decision table: key free with pModo 1 gives an INSERT. Key free with any other pModo
        ' gives error 45. Key found with pModo other than 1 gives an UPDATE. Key found with pModo
        ' 1 gives error 15. For example, after BuscaChave finds a row, Salva(2) updates it and
        ' Salva(1) is rejected.
        If Not mChaveExiste Then
            If pModo = 1 Then
                ModoTr = 1
            Else
                erro = CR77Lib.oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                ModoTr = 0
            Else
                erro = CR77Lib.oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        End If

' Resume target used by Trata_Erro when CR_ExibeErros returns 4. The statement is rebuilt from the
' current fields and sent again.
Monta_Comando:
        If ModoTr = 1 Then

            ' The column list names all 23 columns, including both keys. The VALUES list below
            ' must keep exactly the same order.
            SQL = "INSERT INTO CRL_CURSO("
            SQL = SQL & "CodPessoa,"
            SQL = SQL & "NroSequencial,"
            SQL = SQL & "DataInicio,"
            SQL = SQL & "DataTermino,"
            SQL = SQL & "Denominacao,"
            SQL = SQL & "CodArea,"
            SQL = SQL & "Entidade,"
            SQL = SQL & "Cidade,"
            SQL = SQL & "Estado,"
            SQL = SQL & "Pais,"
            SQL = SQL & "CargaHoraria,"
            SQL = SQL & "Situacao,"
            SQL = SQL & "Observacao,"
            SQL = SQL & "Status,"
            SQL = SQL & "codTreiCap,"
            SQL = SQL & "modTreiCap,"
            SQL = SQL & "tpTreiCap,"
            SQL = SQL & "Observacao1,"
            SQL = SQL & "Observacao2,"
            SQL = SQL & "Observacao3,"
            SQL = SQL & "CodInstrutor1,"
            SQL = SQL & "CodInstrutor2,"
            SQL = SQL & "CodInstrutor3)"

            SQL = SQL & " VALUES ("
            SQL = SQL & "%" & CStr(mCodPessoa) & ","
            SQL = SQL & "%" & CStr(mNroSequencial) & ","
            SQL = SQL & "$[" & CStr(mDataInicio) & "],"
            SQL = SQL & "$[" & CStr(mDataTermino) & "],"
            SQL = SQL & "$[" & CStr(mDenominacao) & "],"
            SQL = SQL & "$[" & CStr(mCodArea) & "],"
            SQL = SQL & "$[" & CStr(mEntidade) & "],"
            SQL = SQL & "$[" & CStr(mCidade) & "],"
            SQL = SQL & "$[" & CStr(mEstado) & "],"
            SQL = SQL & "$[" & CStr(mPais) & "],"
            SQL = SQL & "#" & CStr(mCargaHoraria) & ","
            SQL = SQL & "%" & CStr(mSituacao) & ","
            SQL = SQL & "$[" & CStr(mObservacao) & "],"
            SQL = SQL & "%" & CStr(mStatus) & ","
            SQL = SQL & "$[" & CStr(mcodTreiCap) & "],"
            SQL = SQL & "%" & CStr(mmodTreiCap) & ","
            SQL = SQL & "%" & CStr(mtpTreiCap) & ","
            SQL = SQL & "$[" & CStr(mObservacao1) & "],"
            SQL = SQL & "$[" & CStr(mObservacao2) & "],"
            SQL = SQL & "$[" & CStr(mObservacao3) & "],"
            SQL = SQL & "$[" & CStr(mCodInstrutor1) & "],"
            SQL = SQL & "$[" & CStr(mCodInstrutor2) & "],"
            SQL = SQL & "$[" & CStr(mCodInstrutor3) & "])"

        Else

            ' The UPDATE rewrites every non-key column. The keys appear only in the WHERE clause,
            ' so Salva cannot move a row to another key.
            SQL = "UPDATE CRL_CURSO SET "
            SQL = SQL & "DataInicio =$[" & CStr(mDataInicio) & "],"
            SQL = SQL & "DataTermino =$[" & CStr(mDataTermino) & "],"
            SQL = SQL & "Denominacao =$[" & CStr(mDenominacao) & "],"
            SQL = SQL & "CodArea =$[" & CStr(mCodArea) & "],"
            SQL = SQL & "Entidade =$[" & CStr(mEntidade) & "],"
            SQL = SQL & "Cidade =$[" & CStr(mCidade) & "],"
            SQL = SQL & "Estado =$[" & CStr(mEstado) & "],"
            SQL = SQL & "Pais =$[" & CStr(mPais) & "],"
            SQL = SQL & "CargaHoraria = #" & CStr(mCargaHoraria) & ","
            SQL = SQL & "Situacao = %" & CStr(mSituacao) & ","
            SQL = SQL & "Observacao =$[" & CStr(mObservacao) & "],"
            SQL = SQL & "Status =%" & CStr(mStatus) & ","
            SQL = SQL & "codTreiCap =$[" & CStr(mcodTreiCap) & "],"
            SQL = SQL & "modTreiCap =%" & CStr(mmodTreiCap) & ","
            SQL = SQL & "tpTreiCap =%" & CStr(mtpTreiCap) & ","
            SQL = SQL & "Observacao1 =$[" & CStr(mObservacao1) & "],"
            SQL = SQL & "Observacao2 =$[" & CStr(mObservacao2) & "],"
            SQL = SQL & "Observacao3 =$[" & CStr(mObservacao3) & "],"
            SQL = SQL & "CodInstrutor1 =$[" & CStr(mCodInstrutor1) & "],"
            SQL = SQL & "CodInstrutor2 =$[" & CStr(mCodInstrutor2) & "],"
            SQL = SQL & "CodInstrutor3 =$[" & CStr(mCodInstrutor3) & "]"
            SQL = SQL & " WHERE "
            SQL = SQL & " CodPessoa = %" & CStr(mCodPessoa)
            SQL = SQL & " AND NroSequencial = %" & CStr(mNroSequencial)

        End If

        With CR77Lib.oSQL
            If .CR_Traduz(SQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , -1)

            Else

                erro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: Salva", 0)

                mRetorno = 2
                Exit Sub

            End If
        End With
        ' Set only after Execute returns without raising an error.
        mRetorno = 0

Fim_Grava:
        Exit Sub
Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0)

        ' A return of 4 from CR_ExibeErros retries from Monta_Comando. Any other return ends with
        ' Retorno 2.
        If erro = 4 Then
            Resume Monta_Comando
        Else
            mRetorno = 2
            Resume Fim_Grava
        End If

    End Sub

    ''' <summary>
    ''' Returns the next free NroSequencial for the given person, independent of the CodPessoa
    ''' property. The result stays -1 when translation fails or an error is raised.
    ''' </summary>
    Public Function BuscaProxRegistro(ByVal pCodPess As Integer) As Short

        On Error GoTo Trata_Erro

        Dim SQL As String
        Dim rsProx As ADODB.Recordset
        Dim erro As Short

        SQL = "SELECT MAX(NroSequencial) as M FROM CRL_CURSO"
        BuscaProxRegistro = -1

        SQL = SQL & " WHERE CodPessoa = %" & CStr(pCodPess)


        With CR77Lib.oSQL
            If .CR_Traduz(SQL, False) Then

                rsProx = mCnx.Execute(.CR_SQLGerado)

            Else

                erro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: BuscaProxRegistro", 0)

                Exit Function

            End If
        End With
        ' Example: existing sequences 1, 2 and 5 give MAX 5, so the result is 6. A person with no
        ' rows gives a NULL MAX, so the result is 1.
        If rsProx.EOF Then
            BuscaProxRegistro = 1
        Else
            If IsDBNull(rsProx.Fields("M").Value) Then
                BuscaProxRegistro = 1
            Else
                ' A MAX at the top of the Short range makes the sum overflow on assignment. The
                ' handler then leaves the result at -1.
                BuscaProxRegistro = rsProx.Fields("M").Value + 1
            End If
        End If


Fim_ProxMestre:
        rsProx = Nothing
        Exit Function
Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaProxRegistro", 0)
        Resume Fim_ProxMestre
    End Function
    Public Function CalcNroRegs() As Integer

        On Error GoTo Trata_Erro

        Dim SQL As String
        Dim erro As Short

        SQL = ""

        ' While BDClasse is unset, the method shows error 1020 and returns the Integer default of
        ' 0.
        If mTipoBanco = -1 Then
            erro = CR77Lib.oErr.CR_ExibeErros(1020, "", vbCritical, "Método: CalcNroRegs", 1)
            Exit Function
        End If

        SQL = "SELECT COUNT(*) AS C "

        With CR77Lib.oSQL

            If Not .CR_Traduz(SQL, False) Then

                erro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: CalcNroRegs", 0)

                Exit Function

            End If

        End With

Fim_CalcNroReg:
        Exit Function
Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: CalcNroRegs", 0)
        CalcNroRegs = 0
        Resume Fim_CalcNroReg

    End Function

    ''' <summary>
    ''' Copies the current row of mDset into the fields. It is shared by MontaSet and LeProximo and
    ''' sets Retorno to 0, 1 or 2. An error partway leaves the fields read before it already
    ''' overwritten.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        Dim erro As Short

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' NULL columns become 0 or "" here, so the properties never return DBNull.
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

        If IsDBNull(mDset.Fields("Denominacao").Value) Then
            mDenominacao = ""
        Else
            mDenominacao = mDset.Fields("Denominacao").Value
        End If

        If IsDBNull(mDset.Fields("CodArea").Value) Then
            mCodArea = ""
        Else
            mCodArea = mDset.Fields("CodArea").Value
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

        If IsDBNull(mDset.Fields("CargaHoraria").Value) Then
            mCargaHoraria = 0
        Else
            ' The value passes through CR_fFormataValor before it is stored as a Double.
            mCargaHoraria = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("CargaHoraria").Value)
        End If

        If IsDBNull(mDset.Fields("Situacao").Value) Then
            mSituacao = 0
        Else
            mSituacao = mDset.Fields("Situacao").Value
        End If

        If IsDBNull(mDset.Fields("Observacao").Value) Then
            mObservacao = ""
        Else
            mObservacao = mDset.Fields("Observacao").Value
        End If

        ' These columns use concatenation instead of IsDBNull. DBNull joined to "" gives "". For
        ' numbers, 0 & 3 gives "03", which converts to 3, and 0 & NULL gives "0", which converts
        ' to 0.
        mStatus = 0 & mDset.Fields("Status").Value
        mcodTreiCap = "" & mDset.Fields("codTreiCap").Value
        mmodTreiCap = 0 & mDset.Fields("modTreiCap").Value
        mtpTreiCap = 0 & mDset.Fields("tpTreiCap").Value
        mObservacao1 = "" & mDset.Fields("Observacao1").Value
        mObservacao2 = "" & mDset.Fields("Observacao2").Value
        mObservacao3 = "" & mDset.Fields("Observacao3").Value
        mCodInstrutor1 = "" & mDset.Fields("CodInstrutor1").Value
        mCodInstrutor2 = "" & mDset.Fields("CodInstrutor2").Value
        mCodInstrutor3 = "" & mDset.Fields("CodInstrutor3").Value
        mRetorno = 0

        On Error GoTo 0

        Exit Sub

Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub
    Public Property modTreiCap() As Short
        Get
            modTreiCap = mmodTreiCap
        End Get
        Set(ByVal Value As Short)
            mmodTreiCap = Value
        End Set
    End Property

    Public Property tpTreiCap() As Short
        Get
            tpTreiCap = mtpTreiCap
        End Get
        Set(ByVal Value As Short)
            mtpTreiCap = Value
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

    Public Property CodInstrutor1() As String
        Get
            CodInstrutor1 = mCodInstrutor1
        End Get
        Set(ByVal Value As String)
            mCodInstrutor1 = Value
        End Set
    End Property

    Public Property CodInstrutor2() As String
        Get
            CodInstrutor2 = mCodInstrutor2
        End Get
        Set(ByVal Value As String)
            mCodInstrutor2 = Value
        End Set
    End Property

    Public Property CodInstrutor3() As String
        Get
            CodInstrutor3 = mCodInstrutor3
        End Get
        Set(ByVal Value As String)
            mCodInstrutor3 = Value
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
    ''' <summary>
    ''' Deletes the row for the current key without needing BuscaChave. Retorno is 0 whenever the
    ''' statement runs, whether or not a row matched.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo Trata_Erro

        Dim SQL As String
        Dim erro As Short

        SQL = "DELETE FROM CRL_CURSO"

        SQL = SQL & " WHERE "

        SQL = SQL & " CodPessoa = %" & CStr(mCodPessoa)
        SQL = SQL & " AND NroSequencial = %" & CStr(mNroSequencial)


        With CR77Lib.oSQL
            If .CR_Traduz(SQL, False) Then

                mCnx.Execute(.CR_SQLGerado, , -1)

            Else

                erro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, vbCritical, "Método: Exclui", 0)

                mRetorno = 2
                Exit Sub

            End If
        End With

        mRetorno = 0

        On Error GoTo 0

        Exit Sub

Trata_Erro:

        erro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2

    End Sub
    ''' <summary>
    ''' Typical use is MontaSet with TotalSet True, then LeProximo repeatedly until Retorno is 1.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors raised here, including by MoveNext, are ignored. sMoveDados keeps its own handler
        ' and reports 2 for errors raised while it reads the row.
        On Error Resume Next

        If mDset Is Nothing Then
            mRetorno = 1
        Else
            mDset.MoveNext()

            If (mDset.EOF) Then
                mRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If

    End Sub


#Region "Inicializacao e Fim do Objeto"
    Private Sub Class_Initialize_VB6()

    End Sub


    ''' <summary>
    ''' Releases only the recordset reference. The connection remains owned by whoever assigned
    ''' BDConexao.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mDset = Nothing
    End Sub

    ''' <summary>
    ''' Text fields start as "", the same value sMoveDados assigns for NULL. mTipoBanco starts at
    ''' -1, so BDClasse must be set before any query method runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing

        mTipoBanco = -1

        mCodCurso = ""

        mDataInicio = ""
        mDataTermino = ""
        mDenominacao = ""
        mCodArea = ""
        mEntidade = ""
        mCidade = ""
        mEstado = ""
        mPais = ""

        mObservacao = ""

        mcodTreiCap = ""

        mObservacao1 = ""
        mObservacao2 = ""
        mObservacao3 = ""

        mCodInstrutor1 = ""
        mCodInstrutor2 = ""
        mCodInstrutor3 = ""

        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the cleanup whatever the value of disposing, so calling Dispose more than once only
    ''' clears mDset again.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
