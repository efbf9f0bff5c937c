' Edits one profile entry (group factor, factor and grade) for the person held in CV_colCodPessoa,
' using picklist PL1 and the oFator search to fill the fields. When HSIS.CustomID is "CST0049", it
' also shows an observation box and an evaluator frame, and writes a history record through
' oPerfilHist. The toolbar drives cancel and save. A successful save sets CV_colRetorno to True
' and then closes the form by clicking the exit button. P_prfCodGrupoFator is shared with the
' picklist handler and the save path, so picking a group changes what later searches and saves
' use.
Partial Friend Class f77PerfilEdita
    ''' <summary>
    ''' Main profile record; it is filled and saved only when its key is not already present.
    ''' </summary>
    Private oPerfil As New Curric.o76CVPerfil
    Private lfLoading As Boolean
    ''' <summary>
    ''' History record, written only under CustomID "CST0049", with a date and time stamp and up to
    ''' four observation chunks.
    ''' </summary>
    Private oPerfilHist As New Curric.o76CVPerfilHist
    ''' <summary>
    ''' Evaluator user code from the picklist; it is kept apart from txCodAvaliador, which shows
    ''' code and name joined by " - ".
    ''' </summary>
    Private sCodAvaliador As String = ""
    ''' <summary>
    ''' Set after a factor search under CustomID "CST0049"; a value of 1 makes the evaluator
    ''' mandatory on save.
    ''' </summary>
    Private IdAvaliador As Short

    Private Sub cmdPickList_Click() Handles cmdPickList.Click
        With PL1
            ' Indice 0 tells PL1_Change to treat the result as a group factor, not an evaluator.
            .Indice = 0
            .Tipo = 0
            .Campo1 = "CodGrupoFator"
            .Campo2 = "DenominacaoGrupo"
            .Sql = "CAD_GRUPO_FATOR"
            .SqlOrdCod = "CodGrupoFator"
            .SqlOrdAlfa = "DenominacaoGrupo"
            .Ativa()
        End With
    End Sub

    Private Sub cmdPLst_Click() Handles cmdPlst.Click
        ' Any failure in the search is skipped and the next statement runs, so the fields may keep
        ' their earlier values.
        On Error Resume Next
        Dim Cancel As Short

        With oFator
            .CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.PESQUISA
            ' The search is limited to the currently chosen group.
            .CR_CodGrupoFator = P_prfCodGrupoFator
            Cancel = .CR_Exibe
            txCdFator.Text = .CR_CodFator
            lblFator.Caption = .CR_DenominacaoFator
            txGrau.Text = .CR_OrdemGrau
            If HSIS.CustomID = "CST0049" Then
                IdAvaliador = oModObj.CR_f76GetAvalFator(P_prfCodGrupoFator, txCdFator.Text)
            End If
        End With
    End Sub

    Private Sub cmdPLstUsu_Click() Handles cmdPLstUsu.Click
        With PL1
            ' Indice 1 routes the chosen user to the evaluator fields in PL1_Change.
            .Indice = 1
            .Tipo = 0
            .Campo1 = "Codigo"
            .Campo2 = "Nome"
            .Sql = "SIS_USUARIO WHERE Situacao=0"
            .SqlOrdCod = "Codigo"
            .SqlOrdAlfa = "Nome"
            .Ativa()
        End With
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
            Case "CANCELA"
                ' The labels below are reached only through these GoTo jumps; a key that matches
                ' no case falls through to the Exit Sub.
                GoTo Trata_Botao_CANCELA
            Case "SALVA"
                GoTo Trata_Botao_SALVA
        End Select

        Exit Sub

Trata_Botao_CANCELA:
        With CRTBAR1
            .CR_SetBarra("00022")
            CV_colRetorno = False
            VBLibrary.VB6Methods.Unload6(Me)
        End With
        Exit Sub

' Validation comes first: a factor is always required, and under CustomID "CST0049" an evaluator
' is required when IdAvaliador is 1.
Trata_Botao_SALVA:
        If txCdFator.Text = "" Then
            oErr.CR_Msg(432, 16, "Crítica")
            cmdPlst.SetFocus()
            Exit Sub
        End If

        If HSIS.CustomID = "CST0049" Then
            If IdAvaliador = 1 Then
                If Trim(txCodAvaliador.Text) = "" Then
                    VBLibrary.VB6Methods.MsgBox6("Informe o Avaliador!", MsgBoxStyle.Critical, "Crítica")
                    cmdPLstUsu.SetFocus()
                    Exit Sub
                End If
            End If
        End If

        With oPerfil
            .CodPessoa = CV_colCodPessoa
            .CodGrupoFator = P_prfCodGrupoFator
            .CodFator = txCdFator.Text
            .OrdemGrau = txGrau.Text
            ' An existing profile key is left untouched, and Salva(1) runs only for a new key.
            If Not .BuscaChave Then
                .Salva(1)
                If .Retorno = 0 Then
                    oAudit.CR_Registra("Currículo/Perfil/Edita/Matr.:" & CV_colNroMatric & "/Fator.:" & txCdFator.Text)
                End If
            End If
        End With

        If HSIS.CustomID = "CST0049" Then
            With oPerfilHist
                .CodPessoa = CV_colCodPessoa
                .CodGrupoFator = P_prfCodGrupoFator
                .CodFator = txCdFator.Text
                .OrdemGrau = txGrau.Text
                .DataRegistro = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
                .HoraRegistro = VBLibrary.VB6Methods.Format6(TimeOfDay, "hh:mm:ss", 0, 0)
                ' The observation is cut into 250-character slices. For example, a 600-character
                ' text fills Observacao1 with characters 1–250, Observacao2 with 251–500 and
                ' Observacao3 with 501–600, and leaves Observacao4 empty. Anything after character
                ' 1000 is dropped.
                .Observacao1 = Mid(txObservacao.Text, 1, 250)
                .Observacao2 = Mid(txObservacao.Text, 251, 250)
                .Observacao3 = Mid(txObservacao.Text, 501, 250)
                .Observacao4 = Mid(txObservacao.Text, 751, 250)
                .CodUsuario = HSIS.UsrNome
                .CodAvaliador = sCodAvaliador
                ' Unlike the profile, the history record is inserted with Salva(1) when its key is
                ' missing and saved with Salva(2) when it exists.
                If Not .BuscaChave Then
                    .Salva(1)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Currículo/Perfil/Edita/HistóricoMatr.:" & CV_colNroMatric & "/Fator.:" & txCdFator.Text & " Data: " & .DataRegistro & " Hora: " & .HoraRegistro)
                    End If
                Else
                    .Salva(2)
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Currículo/Perfil/Edita/HistóricoMatr.:" & CV_colNroMatric & "/Fator.:" & txCdFator.Text & " Data: " & .DataRegistro & " Hora: " & .HoraRegistro)
                    End If
                End If
            End With
        End If

        ' Only the profile's Retorno decides success, whatever the history save returned.
        If oPerfil.Retorno <> 0 Then
            Exit Sub
        Else
            CV_colRetorno = True
            ' The bar goes back to the pattern set in Form_Load before the exit button is clicked,
            ' and that click unloads the form through the "SAI" case.
            CRTBAR1.CR_SetBarra("00021")
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSAIR)
        End If
Fim:
        Exit Sub
Trata_Erro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        ' Any runtime error ends the handler after the message, with the mouse pointer reset.
        Resume Fim
    End Sub

    Private Sub Form_Load() Handles Me.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("00021")
        CV_colRetorno = False

        lblCodGrupoFator.Caption = ""
        lblGrupofator.Caption = ""
        lblFator.Caption = ""

        ' The custom layout enlarges the form to fit the observation box and the evaluator frame;
        ' otherwise those controls are hidden and the form is shorter.
        If HSIS.CustomID = "CST0049" Then
            txObservacao.Height = 1740
            frAvaliador.Visible = True
            Me.Height = 6390
        Else
            txObservacao.Visible = False
            lblObs.Visible = False
            frAvaliador.Visible = False
            Me.Height = 3780
        End If

        ' The picklist and both records must get their connection and database class here, before
        ' any pick or save.
        With PL1
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
        End With

        With oPerfil
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        With oPerfilHist
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        If P_prfCodGrupoFator <> "" Then
            lblCodGrupoFator.Caption = P_prfCodGrupoFator
            cmdPickList.Enabled = True
            Exit Sub
        Else
            cmdPickList.Enabled = True
        End If
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSALVAR) Then
            ' 36 combines the Yes/No buttons with the question icon, and 6 is the Yes answer.
            ' Saying Yes cancels this unload and runs the save path instead, which closes the form
            ' itself on success.
            If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSALVAR)
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next
        oPerfil = Nothing
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A cancelled pick clears only the evaluator; a group already chosen stays as it is.
        If Status = True Then
            If Indice = 0 Then
                lblCodGrupoFator.Caption = PL1.Retorno1
                ' This updates the shared group code, which cmdPLst_Click and the save path read.
                P_prfCodGrupoFator = lblCodGrupoFator.Caption
                lblGrupofator.Caption = PL1.Retorno2
            Else
                sCodAvaliador = PL1.Retorno1
                txCodAvaliador.Text = PL1.Retorno1 & " - " & PL1.Retorno2
            End If
        Else
            If Indice = 1 Then
                sCodAvaliador = ""
                txCodAvaliador.Text = ""
            End If
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCdFator_Change() Handles txCdFator.Change
        ' Any edit to the factor code or the grade switches the toolbar pattern, unless lfLoading
        ' is set.
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txGrau_Change() Handles txGrau.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub
End Class
