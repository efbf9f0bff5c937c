' Maps rows of CRL_ENTRADM_FICHAHDR, the header of an admission form holding its code and name. A
' caller first assigns BD and TipoBanco. It then reads with MontaSet and LeProximo, which copy the
' current row into CodFicha and Denominacao, or writes with BuscaChave followed by Salva.
' TemFichaAssociada reports whether individual entries already reference the form, and Exclui
' removes the header together with its detail rows and individual entries. Retorno reports
' outcomes: 0 success, 1 no row, 2 error or missing setup, and 15 or 45 for a rejected save.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CR77Lib
Imports VBLibrary.VB6Methods
Friend Class o77EntrAdmFichaHeader
    Implements IDisposable

    ''' <summary>
    ''' Only BuscaChave sets these: whether the form code exists, and whether the lookup finished.
    ''' Salva depends on both.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    Private mvarBuscaChave As Boolean
    Private mvarCn As Connection
    Private mvarDset As Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' False makes MontaSet look up the one form in CodFicha; True lists all forms. Assigning BD
    ''' sets this to True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Used only in list mode: 0 orders by form code, and any other value orders by name.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 marks the database type as unassigned; MontaSet and BuscaChave refuse to run while it
    ''' holds that value.
    ''' </summary>
    Private mvarTipoBanco As Short

    Private mefhCodFicha As String
    Private mefhDenominacao As String



    Property CodFicha() As String
        Get
            CodFicha = mefhCodFicha
        End Get
        Set(ByVal Value As String)
            mefhCodFicha = Value
        End Set
    End Property
    Property Denominacao() As String
        Get
            Denominacao = mefhDenominacao
        End Get
        Set(ByVal Value As String)
            mefhDenominacao = Value
        End Set
    End Property


    Property BD() As Connection
        Get

            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            ' Because this turns on list mode, TotalSet = False must be assigned after BD to fetch
            ' a single form.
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

    Public Sub MontaSet()
        '-------------------------------------------------------------------------
        '   Função : Monta recordset conforme ordem parametrizada
        '-------------------------------------------------------------------------
        Dim pmsSQL As String = ""

        If mvarCn Is Nothing Then

            MsgBox6("o76EDFchHdr:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then

            MsgBox6("o76EDFchHdr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo MontaSet_Error

        ' Any earlier recordset is closed first, so each MontaSet starts a fresh read.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        pmsSQL = "SELECT * FROM CRL_ENTRADM_FICHAHDR "
        ' Single-form mode filters by code without ordering; list mode adds no filter.
        If Not mvarTotalSet Then
            pmsSQL = pmsSQL & " WHERE "
            pmsSQL = pmsSQL & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"


        Else
            ' For example, OrdemSet 0 yields "SELECT * FROM CRL_ENTRADM_FICHAHDR ORDER BY
            ' efhCodFicha Asc", while 1 or -1 orders by efhDenominacao. The trailing space in the
            ' base string keeps ORDER BY separate from the table name.
            Select Case mvarOrdemSet
                Case 0
                    pmsSQL = pmsSQL & "ORDER BY efhCodFicha Asc"
                Case Else
                    pmsSQL = pmsSQL & "ORDER BY efhDenominacao Asc"
            End Select

        End If

        mvarDset = mvarCn.Execute(pmsSQL, , 0)

        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Loading the first row replaces CodFicha and Denominacao with that row's values.
        sMoveDados()


        Exit Sub

MontaSet_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2


    End Sub

    ''' <summary>
    ''' Call this after setting CodFicha and before Salva, because Salva uses the stored result and
    ''' does not query again. Only the form code is compared.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        '-------------------------------------------------------
        ' Retorna:
        '  TRUE=Chave já cadastrada
        '  FALSE=Chave ainda não cadastrada
        '-------------------------------------------------------
        Dim pmsSQL As String = ""
        Dim pmsDset As Recordset

        If mvarTipoBanco = -1 Then

            MsgBox6("o76EDFchHdr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            ' Leaving here keeps mvarBuscaChave as it was and returns False.
            Exit Function
        End If
        On Error GoTo BuscaChave_Error
        pmsSQL = "SELECT * FROM CRL_ENTRADM_FICHAHDR"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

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
        ' Clearing the flag makes the next Salva refuse to write.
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

            MsgBox6("o76EDFchHdr:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Salva_Error


        ' Mode 1 with no existing code inserts, and any other mode with an existing code updates
        ' the name. The two mismatched cases return 15 or 45 without writing.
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
            pmsSQL = "INSERT INTO CRL_ENTRADM_FICHAHDR("
            pmsSQL = pmsSQL & "efhCodFicha,"
            pmsSQL = pmsSQL & "efhDenominacao)"
            pmsSQL = pmsSQL & " VALUES ("
            pmsSQL = pmsSQL & "'" & Replace(mefhCodFicha, "'", "''") & "',"
            ' The name passes through CR_fCheckTexto before being quoted, while the code only has
            ' its single quotes doubled.
            pmsSQL = pmsSQL & "'" & CR_fCheckTexto(mefhDenominacao) & "')"
        Else
            ' The update changes only efhDenominacao; the form code is the key and cannot change
            ' here.
            pmsSQL = "UPDATE CRL_ENTRADM_FICHAHDR SET "
            pmsSQL = pmsSQL & "efhDenominacao ='" & CR_fCheckTexto(mefhDenominacao) & "'"
            pmsSQL = pmsSQL & " WHERE "
            pmsSQL = pmsSQL & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"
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

        ' Null columns become empty strings, so the properties never return DBNull.
        If IsDBNull(mvarDset.Fields("efhCodFicha").Value) Then
            mefhCodFicha = ""
        Else
            mefhCodFicha = mvarDset.Fields("efhCodFicha").Value
        End If

        If IsDBNull(mvarDset.Fields("efhDenominacao").Value) Then
            mefhDenominacao = ""
        Else
            mefhDenominacao = mvarDset.Fields("efhDenominacao").Value
        End If

        mvarRetorno = 0

        Exit Sub
MoveDados_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub


    ''' <summary>
    ''' Returns 1 when any row in CRL_ENTRADM_INDIV has this form code, whatever its company.
    ''' </summary>
    Public Function TemFichaAssociada() As Short
        '-------------------------------------------------------------------
        'para: itens desta ficha ja estao sendo usados como formulário de funcionario
        ' Retorna:
        '=   -1 = Erro
        '=    0 = Não Tem
        '=    1 = Tem
        '-------------------------------------------------------------------
        Dim pmsSQL As String = ""
        Dim pmsDset As Recordset

        On Error GoTo TemFichaAssociada_Error


        pmsSQL = "SELECT einCodFicha FROM CRL_ENTRADM_INDIV"
        pmsSQL = pmsSQL & " where einCodFicha='" & Replace(mefhCodFicha, "'", "''") & "'"

        pmsDset = mvarCn.Execute(pmsSQL, , 0)

        If pmsDset.EOF = True Then
            TemFichaAssociada = 0
        Else
            TemFichaAssociada = 1
            GoTo TemFichaAssociada_Exit
        End If


TemFichaAssociada_Exit:
        If Not pmsDset Is Nothing Then
            pmsDset.Close()
        End If
        pmsDset = Nothing
        Exit Function


TemFichaAssociada_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: TemFichaAssociada")
        TemFichaAssociada = -1

        Resume TemFichaAssociada_Exit
    End Function


    ''' <summary>
    ''' Removes the header, then every detail row of the form, then every individual entry of the
    ''' form across all companies, each as a separate statement. Retorno is 0 only when all three
    ''' succeed.
    ''' </summary>
    Public Sub Exclui()


        Dim pmsSQL As String = ""


        On Error GoTo Exclui_Error


        pmsSQL = "DELETE FROM CRL_ENTRADM_FICHAHDR"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarCn.Execute(pmsSQL)

        pmsSQL = "DELETE FROM CRL_ENTRADM_FICHADET"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " efdCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarCn.Execute(pmsSQL)

        pmsSQL = "DELETE FROM CRL_ENTRADM_INDIV"
        pmsSQL = pmsSQL & " WHERE "
        pmsSQL = pmsSQL & " einCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarCn.Execute(pmsSQL)


        mvarRetorno = 0

        Exit Sub
Exclui_Error:
        CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2


    End Sub

    ''' <summary>
    ''' Advances and loads the next form, reporting 1 at the end of the recordset. On Error Resume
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

        ' Closing an already closed recordset raises an error, so errors are ignored and disposal
        ' continues.
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub


    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' -1 keeps MontaSet and BuscaChave blocked until TipoBanco is assigned, while mvarTotalSet
        ' and mvarOrdemSet start at False and 0.
        mvarTipoBanco = -1
        mefhCodFicha = ""
        mefhDenominacao = ""
        Class_Initialize_VB6()
    End Sub

    Protected Overloads Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
#Region " IDisposable Support "

    ''' <summary>
    ''' Dispose and Finalize both only close the recordset; the connection stays with whoever
    ''' assigned BD.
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
