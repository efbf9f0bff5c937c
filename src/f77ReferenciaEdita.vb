' A form that inserts or edits one reference entry for a person: name, company, role, phone,
' extension and notes. It uses an o76CVReferencia object to load and save the entry. Form_Load
' gives that object its connection, then calls sMostraTela to either fetch the next sequence
' number (insert) or load the entry for CV_colNroSeq (edit). Text Change handlers update the
' toolbar when the user types, but not while lfLoading is set. The shared globals CV_colCodPessoa,
' CV_colNroSeq and CV_colOperacao bring the context in, and CV_colRetorno reports whether a save
' succeeded.
Imports VB = Microsoft.VisualBasic

Imports ADODB
Imports VBLibrary

Friend Class f77ReferenciaEdita
    Inherits VB6Form
    '----------------------------------------------------------------'
    Private oRefer As New o76CVReferencia
    ''' <summary>
    ''' Set to True while sMostraTela fills the text boxes, so that the Change handlers ignore
    ''' changes made by code rather than by the user.
    ''' </summary>
    Private lfLoading As Boolean
    '--- Armazena o Modo de Edicao Inclusao/Exclusao
    Private liModoEdicao As Short
    '----------------------------------------------------------------'

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Form_CRTBAR1_Clicado_Error

        Select Case button.Key
        Case "SAI" ' Sair
            VB6Methods.Unload6(Me)
            Exit Sub

        Case "CANCELA" ' Cancelar
            CRTBAR1.CR_SetBarra("00022")
            ' When inserting, nothing has been stored yet, so Cancel closes the form and reports
            ' no change. When editing, it restores the sequence number and reloads the entry from
            ' the database, discarding whatever the user typed.
            If liModoEdicao = 1 Then ' Inclusao
                CV_colRetorno = False
                VB6Methods.Unload6(Me)
                Exit Sub
            Else
                txNroSeq.Text = CStr(CV_colNroSeq)
                Call sMostraTela(0)
            End If
            '
        Case "SALVA" ' Salvar
            ' Company and person name are both required and show the same message. Focus goes back
            ' to the first empty field, and nothing is saved.
            If Trim(txEmpresa.Text) = "" Then ' Empresa
                Call oErr.CR_Msg(14, 64, "Crítica")
                Call txEmpresa.SetFocus()
                Exit Sub
            End If

            If Trim(txPessoa.Text) = "" Then ' Pessoa
                Call oErr.CR_Msg(14, 64, "Crítica")
                Call txPessoa.SetFocus()
                Exit Sub
            End If

            MousePointer = VBRUN.MousePointerConstants.vbHourglass

            With oRefer
                .CodPessoa = CV_colCodPessoa
                .NroSequencial = CShort(txNroSeq.Text)
                .NomeReferencia = txPessoa.Text
                .NomeCargo = txCargo.Text
                .Empresa = txEmpresa.Text
                .Telefone = txTelefone.Text
                .Ramal = txRamal.Text
                .Observacao = txObservacao.Text
                ' BuscaChave runs after every property has been set and before Salva. Salva then
                ' receives the current mode: 1 for insert, 0 for update.
                Call .BuscaChave()

                Call .Salva(liModoEdicao)
                If .Retorno = 0 Then
                    '--------------------------
                    ' atualiza o log de auditoria
                    Call oAudit.CR_Registra("Currículo/Referências/Edita/Matr.:" & CV_colNroMatric)

                    liModoEdicao = 0 ' Sai do Modo Edicao

                    ' Tells the caller the entry changed. Clicking Sai afterwards goes through the
                    ' SAI branch, which unloads the form.
                    CV_colRetorno = True
                    Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbSai)

                End If
            End With

        End Select

Form_CRTBAR1_Clicado_Exit:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Form_CRTBAR1_Clicado_Error:
        ' Every error raised by the branches above is shown here. Resume then goes to the exit
        ' label, which restores the mouse pointer.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Form_CRTBAR1_Clicado_Exit

    End Sub


    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        Call CRTBAR1.CR_SetBarra("00021")
        CV_colRetorno = False

        With oRefer
            Call SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        ' CV_colOperacao set to 1 opens the form in insert mode. Any other value opens the entry
        ' whose number is in CV_colNroSeq.
        If CV_colOperacao = 1 Then ' Inclusao
            Call sMostraTela(1)
        Else
            txNroSeq.Text = CStr(CV_colNroSeq)
            Call sMostraTela(0)
        End If

    End Sub
    '----------------------------------------------------------------'

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '----------------------------------------------------------------'
        ' se o botao SALVA estiver ativado
        ' nao permite o fechamento da tela
        '----------------------------------------------------------------'
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crtbSalva) Then
            ' A reply of 6, the Yes value of a standard message box, stops the close and runs the
            ' save instead. A successful save then closes the form itself.
            If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                Cancel = True
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbSalva)
            End If
        End If

    End Sub
    '----------------------------------------------------------------'

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '----------------------------------------------------------------'
        'libera o objeto da memoria
        '----------------------------------------------------------------'
        On Error Resume Next

        ' Releases the data object. On Error Resume Next keeps a failure here from blocking the
        ' unload.
        oRefer = Nothing
    End Sub

    ''' <summary>
    ''' With pOper 1 the form is prepared for a new entry. Any other value reloads the entry keyed
    ''' by CV_colCodPessoa and the number in txNroSeq.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short)

        On Error GoTo Form_sMostraTela_Error

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Dim liNumReg As Short

        Select Case pOper
        Case 1 ' Inclusao
            liNumReg = oRefer.BuscaProxRegistro(CV_colCodPessoa)
            ' A result of -1 means no sequence number was obtained. Insert mode is set first, so
            ' that the simulated Cancel click takes the branch that closes the form with
            ' CV_colRetorno False.
            If liNumReg = -1 Then
                liModoEdicao = 1 ' Seta Modo Edicao
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crtbCancela)
                Exit Sub
            End If

            liModoEdicao = 1 ' Seta Modo Edicao

            Call CRTBAR1.CR_SetBarra("00021")

            lfLoading = True

            txNroSeq.Text = CStr(liNumReg)
            ' Keeps the shared sequence number equal to the one shown, so callers see the number
            ' of the new entry.
            CV_colNroSeq = liNumReg

            txEmpresa.Text = ""
            txPessoa.Text = ""
            txCargo.Text = ""
            txTelefone.Text = ""
            txRamal.Text = ""
            txObservacao.Text = ""


        Case Else

            lfLoading = True

            With oRefer
                .CodPessoa = CV_colCodPessoa
                .NroSequencial = CShort(txNroSeq.Text)

                ' The text boxes are filled only when MontaSet returns 0. Otherwise they keep
                ' their previous contents.
                .TotalSet = False
                Call .MontaSet()

                If .Retorno = 0 Then

                    txNroSeq.Text = CStr(.NroSequencial)
                    txPessoa.Text = .NomeReferencia
                    txEmpresa.Text = .Empresa
                    txCargo.Text = .NomeCargo
                    txTelefone.Text = .Telefone
                    txRamal.Text = .Ramal
                    txObservacao.Text = .Observacao

                    Call CRTBAR1.CR_SetBarra("00022")

                End If
            End With

        End Select

Form_sMostraTela_Exit:
        ' Cleared here, on both the normal and the error path, so that later typing by the user
        ' marks the form as changed.
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Form_sMostraTela_Error:

        liNumReg = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)

        Resume Form_sMostraTela_Exit

    End Sub

    ''' <summary>
    ''' All six Change handlers are identical. Any user edit switches the toolbar to the "00011"
    ''' pattern.
    ''' </summary>
    Private Sub txCargo_Change() Handles txCargo.Change
        If lfLoading = False Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txEmpresa_Change() Handles txEmpresa.Change
        If lfLoading = False Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading = False Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txPessoa_Change() Handles txPessoa.Change
        If lfLoading = False Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txRamal_Change() Handles txRamal.Change
        If lfLoading = False Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txTelefone_Change() Handles txTelefone.Change
        If lfLoading = False Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

End Class
