' Maps rows of CRL_ENTRADM_FICHADET, each linking a form code to a question and its display order,
' together with the question's texts, group and answer type from two joined tables. A caller first
' assigns BD and TipoBanco. It then reads with MontaSet and LeProximo, which copy the current
' recordset row into the private fields behind the properties; writes with BuscaChave followed by
' Salva; or deletes with Exclui. Each operation reports its outcome in Retorno: 0 success, 1 no
' row, 2 error or missing setup, and 15 or 45 for a rejected Salva. The recordset stays open
' between calls so LeProximo can continue from it, and Dispose or finalization closes it.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib
Imports VBLibrary.VB6Methods
Friend Class o77EntrAdmFichaDetalhe
    Implements IDisposable

	''' <summary>
	''' These hold the result of the last BuscaChave (whether the form/question key was found) and
	''' whether that call completed. Salva relies on both and refuses to run while the second is
	''' False.
	''' </summary>
	Private mvarChaveExiste As Boolean
	Private mvarBuscaChave As Boolean
	Private mvarCn As Connection
	''' <summary>
	''' MontaSet opens this recordset and LeProximo walks it. It stays open between calls and is
	''' closed before each new MontaSet and on disposal.
	''' </summary>
	Private mvarDset As Recordset
	Private mvarRetorno As Short
	''' <summary>
	''' True makes MontaSet list every question of the form; False restricts it to the single
	''' question in CodQuestao. Assigning BD forces this to True.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' -1 means the database type has not been assigned; MontaSet and BuscaChave stop with a
	''' message while it holds that value.
	''' </summary>
	Private mvarTipoBanco As Short
	
    ''' <summary>
    ''' The caller fills these key fields before BuscaChave, Salva or Exclui, and sMoveDados
    ''' overwrites them whenever a row is read.
    ''' </summary>
    Private mefdCodFicha As String
    Private mefdOrdemQuestao As Short
    Private mefdCodQuestao As Short
    ''' <summary>
    ''' Only sMoveDados fills these read-only values, from the question and question-type tables
    ''' joined in MontaSet.
    ''' </summary>
    Private meqsTexto As String
    Private meqsTipoQuestao As Short
    Private meqsCodGrupo As String
    Private metqTipoResposta As Short
    Private meqsTexto1 As String


    Property CodFicha() As String
        Get
            CodFicha = mefdCodFicha
        End Get
        Set(ByVal Value As String)
            mefdCodFicha = Value
        End Set
    End Property


    Property OrdemQuestao() As Short
        Get
            OrdemQuestao = mefdOrdemQuestao
        End Get
        Set(ByVal Value As Short)
            mefdOrdemQuestao = Value
        End Set
    End Property

    Property CodQuestao() As Short
        Get
            CodQuestao = mefdCodQuestao
        End Get
        Set(ByVal Value As Short)
            mefdCodQuestao = Value
        End Set
    End Property

    ReadOnly Property CodGrupo() As String
        Get
            CodGrupo = meqsCodGrupo

        End Get
    End Property
    ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = meqsTipoQuestao

        End Get
    End Property

    ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = metqTipoResposta
        End Get
    End Property

    ReadOnly Property texto() As String
        Get
            texto = meqsTexto
        End Get
    End Property
    ReadOnly Property texto1() As String
        Get
            texto1 = meqsTexto1
        End Get
    End Property

    Property BD() As Connection
        Get

            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            ' Setting the connection also switches to full-list mode, so TotalSet = False must be
            ' assigned after BD to read a single question.
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Builds the query, opens it and loads the first row through sMoveDados, which replaces the
    ''' key properties with that row's values.
    ''' </summary>
    Public Sub MontaSet()

        Dim pmsSQL As String = ""

        If mvarCn Is Nothing Then

            MsgBox6("oEDFichaDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then

            MsgBox6("oEDFichaDetalhe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo MontaSet_Error

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The three tables are joined in the WHERE clause, so a detail row whose question or
        ' question type has no match is left out of the result.
        pmsSQL = "SELECT CRL_ENTRADM_FICHADET.*, eqsTipoQuestao,"
        pmsSQL = pmsSQL & " eqsTexto,eqsTexto1,eqsCodGrupo,etqTipoResposta"
        pmsSQL = pmsSQL & " FROM CRL_ENTRADM_FICHADET,CRL_ENTRADM_QUESTAO,"
        pmsSQL = pmsSQL & " CRL_ENTRADM_TPQUESTAO "
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " efdCodQuestao=eqsCodQuestao"
        pmsSQL = pmsSQL & " AND eqsTipoQuestao=etqTipoQuestao"
        ' Single quotes in the form code are doubled so the value stays one string literal; for
        ' example, O'B becomes 'O''B'.
        pmsSQL = pmsSQL & " AND efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"

        ' Single-question mode adds a filter on efdCodQuestao and no ordering. Full mode lists the
        ' form's questions grouped by eqsCodGrupo, then by their order and code.
        If Not mvarTotalSet Then
            pmsSQL = pmsSQL & " AND efdCodQuestao = " & CStr(mefdCodQuestao)
        Else
            pmsSQL = pmsSQL & " ORDER BY eqsCodGrupo,efdOrdemQuestao,efdCodQuestao ASC"
        End If

        mvarDset = mvarCn.Execute(pmsSQL, , 0)

        ' An empty result leaves the previous field values untouched and reports 1.
        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()


        Exit Sub

MontaSet_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2


    End Sub


    ''' <summary>
    ''' Checks whether the current form/question pair already exists and stores the answer for
    ''' Salva. Call it after setting CodFicha and CodQuestao and before Salva, because Salva uses
    ''' the stored answer and does not query again.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim pmsSQL As String = ""
        Dim pmsDset As Recordset

        ' Returning here leaves mvarBuscaChave unchanged and the function result False.
        If mvarTipoBanco = -1 Then

            MsgBox6("oEDFichaDetalhe:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo BuscaChave_Error

        pmsSQL = "SELECT * FROM CRL_ENTRADM_FICHADET"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
        pmsSQL = pmsSQL & " AND efdCodQuestao = " & CStr(mefdCodQuestao)


        pmsDset = mvarCn.Execute(pmsSQL, , 0)

        If pmsDset.EOF = True Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

BuscaChave_Exit:
        If Not pmsDset Is Nothing Then
            pmsDset.Close()
        End If
        pmsDset = Nothing
        Exit Function


BuscaChave_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' A failed lookup clears mvarBuscaChave, so the next Salva is refused instead of acting on
        ' an unknown key state.
        mvarBuscaChave = False
        BuscaChave = False

        Resume BuscaChave_Exit

    End Function

    Public Sub Salva(ByVal pModo As Short)
        '------------------------------------------------------------------------
        '
        '   Função   : Grava um novo registro ou altera o atual
        '
        '   Parâmetro: 0 - Atualiza o registro
        '              1 - Inclui novo Registro
        '   Retorno:0=Gravação efetuada com sucesso
        '           15=Já existe outro PROCESSO com este CÓDIGO
        '           45=Registro já existe. Alteração cancelada
        '------------------------------------------------------------------------
        Dim pmsSQL As String = ""
        Dim pmsOperacao As Short

        If Not mvarBuscaChave Then

            MsgBox6("oEDFichaDetalhe:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Salva_Error


        ' Mode and key state choose the operation. Mode 1 on a missing key inserts, and any other
        ' mode on an existing key updates the order. Mode 1 on an existing key returns 15, and any
        ' other mode on a missing key returns 45; neither of these two cases writes anything.
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                pmsOperacao = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo <> 1 Then
                pmsOperacao = 0
            Else
                mvarRetorno = 15
                Exit Sub
            End If
        End If

        If pmsOperacao = 1 Then
            pmsSQL = "INSERT INTO CRL_ENTRADM_FICHADET("
            pmsSQL = pmsSQL & "efdCodFicha,"
            pmsSQL = pmsSQL & "efdCodQuestao,"
            pmsSQL = pmsSQL & "efdOrdemQuestao)"
            pmsSQL = pmsSQL & " VALUES ("
            pmsSQL = pmsSQL & "'" & Replace(mefdCodFicha, "'", "''") & "',"
            pmsSQL = pmsSQL & CStr(mefdCodQuestao) & ","
            pmsSQL = pmsSQL & CStr(mefdOrdemQuestao) & ")"
        Else
            ' An update can change only efdOrdemQuestao; the form and question codes identify the
            ' row.
            pmsSQL = "UPDATE CRL_ENTRADM_FICHADET "
            pmsSQL = pmsSQL & " SET efdOrdemQuestao=" & CStr(mefdOrdemQuestao)
            pmsSQL = pmsSQL & " WHERE efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
            pmsSQL = pmsSQL & " AND efdCodQuestao = " & CStr(mefdCodQuestao)
        End If

        mvarCn.Execute(pmsSQL)

        mvarRetorno = 0

Salva_Exit:
        Exit Sub

Salva_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Salva_Exit

    End Sub

    ''' <summary>
    ''' Returns the number of answer columns for the current question type, which MontaSet must have
    ''' loaded first. Answer type 1 always yields 1 without a query.
    ''' </summary>
    Public Function TotalColunas() As Short
        Dim pmsSQL As String = ""
        Dim pmsDset As Recordset
        '-------------------------------------------------------------------
        ' Retorna:
        '=   -1 = Erro
        '=  >=0 = Total de Colunas
        '-------------------------------------------------------------------
        If metqTipoResposta = 1 Then

            TotalColunas = 1
            Exit Function
        End If
        On Error GoTo TotalColunas_Error


        ' Count always returns one row, so a type with no title rows yields 0, not 1. For example,
        ' three rows in CRL_TPQUESTAOADM_TITCOL for type 4 give 3.
        pmsSQL = "SELECT Count(etcNroOrdem)as C FROM CRL_TPQUESTAOADM_TITCOL"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " etcTipoQuestao = " & CStr(meqsTipoQuestao)

        pmsDset = mvarCn.Execute(pmsSQL, , 0)

        If pmsDset.EOF = True Then
            TotalColunas = 1
            GoTo TotalColunas_Exit
        End If

        If Not IsDBNull(pmsDset.Fields("c").Value) Then
            TotalColunas = pmsDset.Fields("c").Value
        Else
            TotalColunas = 1
        End If

TotalColunas_Exit:
        If Not pmsDset Is Nothing Then
            pmsDset.Close()
        End If
        pmsDset = Nothing

        Exit Function


TotalColunas_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: TotalColunas")
        TotalColunas = -1

        Resume TotalColunas_Exit
    End Function

    Private Sub sMoveDados()

        On Error GoTo MoveDados_Error


        'se não carregou o dset, sai fora...
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If


        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("efdCodFicha").Value) Then
            mefdCodFicha = ""
        Else
            mefdCodFicha = mvarDset.Fields("efdCodFicha").Value
        End If

        ' Prefixing 0 builds a string that Option Strict Off converts back to a number: a null
        ' becomes "0" and then 0, and a value of 5 becomes "05" and then 5.
        mefdOrdemQuestao = 0 & mvarDset.Fields("efdOrdemQuestao").Value

        If IsDBNull(mvarDset.Fields("efdCodQuestao").Value) Then
            mefdCodQuestao = 0
        Else
            mefdCodQuestao = mvarDset.Fields("efdCodQuestao").Value
        End If

        ' Concatenating with "" turns a null column into an empty string.
        meqsTexto = "" & mvarDset.Fields("eqsTexto").Value
        meqsTexto1 = "" & mvarDset.Fields("eqsTexto1").Value
        metqTipoResposta = 0 & mvarDset.Fields("etqTipoResposta").Value
        meqsTipoQuestao = 0 & mvarDset.Fields("eqsTipoQuestao").Value
        meqsCodGrupo = "" & mvarDset.Fields("eqsCodGrupo").Value

        mvarRetorno = 0

        Exit Sub


MoveDados_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the current form/question row, then the individual entries recorded for that
    ''' question of the form under company pEmp; entries of other companies remain.
    ''' </summary>
    Public Sub Exclui(ByVal pEmp As String)


        Dim pmsSQL As String = ""


        On Error GoTo Exclui_Error

        pmsSQL = "DELETE FROM CRL_ENTRADM_FICHADET"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " efdCodFicha ='" & Replace(mefdCodFicha, "'", "''") & "'"
        pmsSQL = pmsSQL & " AND efdCodQuestao = " & CStr(mefdCodQuestao)

        mvarCn.Execute(pmsSQL)

        pmsSQL = "DELETE FROM CRL_ENTRADM_INDIV"
        pmsSQL = pmsSQL & " WHERE einCodEmpresa ='" & Replace(pEmp, "'", "''") & "'"
        pmsSQL = pmsSQL & " AND einCodFicha='" & Replace(mefdCodFicha, "'", "''") & "'"
        pmsSQL = pmsSQL & " AND einCodQuestao=" & CStr(mefdCodQuestao)

        mvarCn.Execute(pmsSQL)

        mvarRetorno = 0
        Exit Sub

Exclui_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2


    End Sub

    ''' <summary>
    ''' Advances the open recordset and loads the next row, reporting 1 at the end. On Error Resume
    ''' Next ignores errors raised in this method itself.
    ''' </summary>
    Public Sub LeProximo()


On Error Resume Next
'se não carregou o dset, sai fora...
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If


        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If


    End Sub


    Private Sub Class_Initialize_VB6()

    End Sub

    Private Sub Class_Terminate_VB6()


        ' Closing an already closed recordset raises an error, so errors are ignored and both
        ' disposal and finalization proceed.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing


    End Sub


    ''' <summary>
    ''' The constructor sets TipoBanco to the -1 sentinel and gives the string fields empty values,
    ''' so those properties return "" before any row is read.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        mefdCodFicha = ""

        meqsTexto = ""
        meqsCodGrupo = ""
        meqsTexto1 = ""
        Class_Initialize_VB6()
    End Sub

    Protected Overloads Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region " IDisposable Support "

    ''' <summary>
    ''' Dispose and Finalize both route to Class_Terminate_VB6, which only closes the recordset; the
    ''' connection in BD is left open for its owner.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Call the private method which will do the work of releasing
        ' resources
        Class_Terminate_VB6()
    End Sub

#End Region
End Class
