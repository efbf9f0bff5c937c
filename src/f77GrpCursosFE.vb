' Maintains the courses attached to the current group, whose code comes from A_CCrl.CV_sCodigo. A
' three-column grid lists the courses, and a tabbed edit frame shows one course's name,
' institution, address and notes. The toolbar handler is the hub for include, edit, delete, save
' and cancel, and save and the grid clicks re-enter it by clicking Cancel or Edit
' programmatically. All database work goes through the single oGrupam object. It is loaded either
' with the whole set for the group (TotalSet True) to fill the grid or with one course (TotalSet
' False) to fill the fields, and reports success as Retorno 0. The fLoading flag and the field
' Change handlers decide when Save becomes active, and Form_QueryUnload checks that state to offer
' saving before closing.
Imports VB6 = VBLibrary

Friend Class f77GrpCursosFE
	Inherits VB6.VB6Form

	''' <summary>
	''' One instance serves listing, single-course loading, saving and deleting. Each use first sets
	''' CodGrupoFE, and CodCursoFE where a single course is meant, before calling MontaSet, Salva or
	''' Exclui.
	''' </summary>
	Dim oGrupam As New o76CVGrpCrForEscolar
	
	''' <summary>
	''' Holds 1 while a new course is being included and is set to 0 on Cancel. It is passed to
	''' Salva and labels the audit entry as Inclui or Edita. The EDITA case does not change it, so
	''' an edit started after Cancel saves with 0.
	''' </summary>
	Dim iModoEdicao As Short
    ''' <summary>
    ''' True only while fields are filled from oGrupam. The Change and Click handlers test it so
    ''' that loading a record does not activate Save.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Privilege string read from A_CCrl in Form_Load and passed to every CR_f76ChecaUsrPriv check.
    ''' </summary>
    Private lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Writes the three header captions into fixed row 0. sMontaGrid calls it right after
    ''' Grid1.Clear, so the header is restored each time the list is rebuilt.
    ''' </summary>
    Private Sub sMontaCabec()
        With Grid1
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Instituição"
        End With
    End Sub
    Public opTpInstit As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public cmdPlist As VB6.VB6ControlArray(Of VB6.VB6CommandButton)
#Region "cmdPList_Click"
    ''' <summary>
    ''' Opens the PL1 picklist for the button Index, and PL1.Indice carries that index so PL1_Change
    ''' knows which field to fill. Only index 0 (the state list) sets a list type; any other index
    ''' keeps crplNone. The hourglass set here is reset in PL1_Change or PL1_TrapError, not in this
    ''' method.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crplNone
        PL1.Indice = Index
        Select Case Index
            Case 0 'Estado
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crplIntSQL
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"
        End Select
        PL1.Ativa()
    End Sub
#End Region
#Region "CRTBAR1_Clicado"
    Private Sub CRTBAR1_Clicado(ByVal button As VB6.VB6Button) Handles CRTBAR1.Clicado
        ' Any error jumps to the handler at the end, which shows the error and resumes at the exit
        ' label to restore the default pointer.
        On Error GoTo CRTBAR1_Clicado_Error

        Select Case button.Key
            Case "SAI"
                ' Leaves before the exit label, so the pointer is not reset here. Unloading still
                ' raises Form_QueryUnload, which may offer to save.
                VB6.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                ' Checks the inclusion privilege before anything changes on screen.
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crsmPrvInclusao, 0) = False Then
                    Exit Sub
                End If
                ' The bar is set before the fields are cleared, and fLoading stays False, so any
                ' Change events raised by the clearing run their normal Save activation.
                CRTBAR1.CR_SetBarra("22211")
                Me.txCodSubGrupo.Text = ""
                Me.txDenominacao.Text = ""
                Me.txEnfase.Text = ""
                Me.opTpInstit(0).Value = False
                Me.opTpInstit(1).Value = False
                Me.txInstituicao.Text = ""
                Me.txRua.Text = ""
                Me.txNro.Text = ""
                Me.txCompl.Text = ""
                Me.txBairro.Text = ""
                Me.txMunic.Text = ""
                Me.txUF.Text = ""
                Me.txeCEP.Text = ""
                Me.txTel.Text = ""
                Me.txEMail.Text = ""
                Me.txPais.Text = ""
                Me.txObservacao.Text = ""
                Me.frEdicao.Enabled = True
                Me.frEdicao.Caption = "Inclusão"
                ' Marks insert mode, so Salva receives 1 and the audit entry says Inclui.
                Me.iModoEdicao = 1

                ' Locks the grid so a row click cannot load another course over the new one until
                ' Save or Cancel.
                Me.Grid1.Enabled = False
                Me.SSTab1.Tab = 0
                Me.txCodSubGrupo.SetFocus()

            Case "EXCLUI"
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crsmPrvExclusAcesso, 0) = False Then
                    Exit Sub
                End If
                ' Asks for confirmation, and only a vbYes answer continues.
                If oErr.CR_Msg(12, 292, "Exclusão de Grupo") <> vbYes Then
                    Exit Sub
                End If
                Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass
                With oGrupam
                    ' The course to delete is identified by the group code plus whatever code is
                    ' currently in txCodSubGrupo, which a grid click normally fills.
                    .CodGrupoFE = A_CCrl.CV_sCodigo
                    .CodCursoFE = Me.txCodSubGrupo.Text
                    .Exclui()
                    ' Only a successful delete is audited and followed by a grid rebuild. The edit
                    ' fields still show the deleted course's data afterwards.
                    If .Retorno = 0 Then
                        'AUDIT
                        oAudit.CR_Registra("CursosFormEscolar/Exclui/Grupo: " + A_CCrl.CV_sCodigo + " Curso: " + Me.txCodSubGrupo.Text)
                        Call sMontaGrid()
                    End If
                End With


            Case "EDITA"
                Me.CRTBAR1.CR_SetBarra("22221")
                With oGrupam
                    .CodGrupoFE = A_CCrl.CV_sCodigo
                    .CodCursoFE = Me.txCodSubGrupo.Text
                    ' TotalSet False loads only the course named by the two keys, unlike the full
                    ' listing in sMontaGrid.
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        ' Suppresses Save activation while the fields are filled. It is reset only
                        ' after every field has been set.
                        Me.fLoading = True
                        Me.frEdicao.Enabled = True
                        Me.frEdicao.Caption = "Edição"
                        Me.Grid1.Enabled = False
                        Me.txDenominacao.Text = .NomeCurso
                        Me.txEnfase.Text = .Enfase
                        Me.txInstituicao.Text = .Entidade
                        ' A stored type of 1 selects the first option, and any other value selects
                        ' the second.
                        If oGrupam.InstitPublicaPrivada = 1 Then
                            Me.opTpInstit(0).Value = True
                        Else
                            Me.opTpInstit(1).Value = True
                        End If
                        Me.txRua.Text = .EndRua
                        Me.txNro.Text = .EndNumero
                        Me.txCompl.Text = .EndComplem
                        Me.txBairro.Text = .EndBairro
                        Me.txMunic.Text = .EndCidade
                        Me.txUF.Text = .EndEstado
                        Me.txeCEP.Text = .EndCEP
                        Me.txTel.Text = .Telefone
                        Me.txEMail.Text = .Email
                        Me.txPais.Text = .Pais
                        ' Rejoins the four pieces of up to 250 characters that SALVA writes.
                        Me.txObservacao.Text = .Observacao1 + .Observacao2 + .Observacao3 + .Observacao4
                        Me.fLoading = False
                    End If
                End With
                Me.SSTab1.Tab = 0
            Case "SALVA"
                'Validando o que deve ser obrigatório:
                '- Código, Nome e um tipo de instituição (Pública ou Privada)
                If CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crsmPrvInclusao, 0) = False Then
                    Exit Sub
                End If
                ' The checks run in field order and stop at the first failure. Each one switches
                ' to the tab that holds the field and focuses it where there is a single control
                ' to focus.
                If Trim(txCodSubGrupo.Text) = "" Then
                    oErr.CR_Msg(126, 16, "Crítica")
                    Me.SSTab1.Tab = 0
                    Me.txCodSubGrupo.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txDenominacao.Text) = "" Then
                    oErr.CR_Msg(14, 16, "Crítica")
                    Me.SSTab1.Tab = 0
                    Me.txDenominacao.SetFocus()
                    Exit Sub
                End If
                If Me.opTpInstit(0).Value = False And Me.opTpInstit(1).Value = False Then
                    VB6.VB6Methods.MsgBox6("Informe o tipo de instituição!", MsgBoxStyle.Critical, "Crítica")
                    Me.SSTab1.Tab = 0
                    Exit Sub
                End If
                ' The state is optional, but when given it must exist in the ESTADO table; an
                ' empty description means the code is unknown.
                If Trim(Me.txUF.Text) <> "" Then
                    If oModObj.CR_fGetDescrCarac("ESTADO", Me.txUF.Text) = "" Then
                        oErr.CR_Msg(24, 16, "Crítica")
                        'o SSTab esta no form com zero para indicação, o tab(1) é o segundo
                        Me.SSTab1.Tab = 1
                        Me.txUF.SetFocus()
                        Exit Sub
                    End If
                End If
                With oGrupam
                    .CodGrupoFE = A_CCrl.CV_sCodigo
                    .CodCursoFE = Me.txCodSubGrupo.Text
                    .NomeCurso = Me.txDenominacao.Text
                    .Enfase = Me.txEnfase.Text
                    .Entidade = Me.txInstituicao.Text
                    ' The first option stores 1 and the second stores 2. The validation above
                    ' guarantees that one of them is chosen.
                    If Me.opTpInstit(0).Value = True Then
                        .InstitPublicaPrivada = 1
                    Else
                        .InstitPublicaPrivada = 2
                    End If
                    .EndRua = Me.txRua.Text
                    .EndNumero = Me.txNro.Text
                    .EndComplem = Me.txCompl.Text
                    .EndBairro = Me.txBairro.Text
                    .EndCidade = Me.txMunic.Text
                    .EndEstado = Me.txUF.Text
                    .EndCEP = Me.txeCEP.Text
                    .Telefone = Me.txTel.Text
                    .Email = Me.txEMail.Text
                    .Pais = Me.txPais.Text
                    ' Notes are cut into four columns of at most 250 characters: positions 1-250,
                    ' 251-500, 501-750 and 751-1000. For example, a 600-character note fills the
                    ' first two pieces, puts 100 characters in the third and leaves the fourth
                    ' empty, because Mid past the end returns an empty string. Text beyond 1000
                    ' characters is not stored.
                    .Observacao1 = Strings.Left(Me.txObservacao.Text, 250)
                    .Observacao2 = Mid(Me.txObservacao.Text, 251, 250)
                    .Observacao3 = Mid(Me.txObservacao.Text, 501, 250)
                    .Observacao4 = Mid(Me.txObservacao.Text, 751, 250)

                    ' BuscaChave runs before Salva, and Salva takes its mode from iModoEdicao.
                    .BuscaChave()
                    .Salva(Me.iModoEdicao)
                    If .Retorno = 0 Then
                        'AUDIT
                        oAudit.CR_Registra("CursosFormEscolar/" + If(Me.iModoEdicao = 1, "Inclui", "Edita") + "/" + "Grupo: " + A_CCrl.CV_sCodigo + " Curso: " + Me.txCodSubGrupo.Text)
                        ' On success the toolbar's Cancel is clicked programmatically, which
                        ' clears the fields, resets the bar and rebuilds the grid so the saved
                        ' course appears.
                        Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCANCELA) 'CANCELA
                    End If
                End With

            Case "CANCELA"
                ' This branch is reached from the Cancel button, from a successful SALVA and from
                ' a click on an empty grid row.
                Me.txCodSubGrupo.Text = ""
                Me.txDenominacao.Text = ""
                Me.txEnfase.Text = ""
                Me.txInstituicao.Text = ""
                Me.opTpInstit(0).Value = False
                Me.opTpInstit(1).Value = False
                Me.txRua.Text = ""
                Me.txNro.Text = ""
                Me.txCompl.Text = ""
                Me.txBairro.Text = ""
                Me.txMunic.Text = ""
                Me.txUF.Text = ""
                Me.txeCEP.Text = ""
                Me.txTel.Text = ""
                Me.txEMail.Text = ""
                Me.txPais.Text = ""
                Me.txObservacao.Text = ""
                ' The fields are cleared before the bar is set, so this bar state overrides any
                ' Save activation raised by the Change events during clearing.
                Me.CRTBAR1.CR_SetBarra("12222")
                Me.frEdicao.Enabled = False
                Me.frEdicao.Caption = "<>"
                ' Leaves insert mode. A later EDITA keeps this 0 when it saves.
                Me.iModoEdicao = 0
                Me.Grid1.Enabled = True
                Call sMontaGrid()

        End Select

CRTBAR1_Clicado_Exit:
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

CRTBAR1_Clicado_Error:

        ' Shows the error, then resumes at the exit label, which restores the default pointer.
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)

        Resume CRTBAR1_Clicado_Exit
    End Sub
#End Region
#Region "Form_Load"
    ''' <summary>
    ''' Connections for oGrupam and PL1 and the privilege string are set before sMontaGrid, which
    ''' needs the connection to list the group's courses.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon

        CR_s76CenterForm(Me)

        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        Me.CRTBAR1.CR_SetBarra("12222")

        ' The status bar shows the code and name of the group whose courses are listed.
        stBar.Panels.Item(1).Text = A_CCrl.CV_sCodigo
        stBar.Panels.Item(2).Text = A_CCrl.CV_sDenom

        With oGrupam
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioUsuario
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With
        ' Ajusta Grid 

        Grid1.Rows = CInt(Grid1.Height / 285 + 1)
        ' The three columns match the headers from sMontaCabec. The row count set just above fits
        ' the grid height at 285 per row plus one: for example, a Height of 2850 gives 11 rows,
        ' and sMontaGrid adds rows when there are more courses.
        Grid1.Cols = 3

        Grid1.FixedAlignment(0) = 5
        Grid1.FixedAlignment(1) = 5
        Grid1.FixedAlignment(2) = 5

        Grid1.ColWidth(0) = 1000
        Grid1.ColWidth(1) = 3500
        Grid1.ColWidth(2) = 3500

        Call sMontaGrid()
    End Sub
#End Region
#Region "Form_QueryUnload"
    ''' <summary>
    ''' If Save is active and the user answers yes, Save is clicked and Cancel -1 keeps the form
    ''' open, so the user must close it again after saving. On no, or when Save is inactive,
    ''' unloading proceeds and unsaved edits are lost.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBSALVA) = True Then
            If VB6.VB6Methods.MsgBox6("Salva os dados?", vbQuestion + vbYesNo, "Aviso") = vbYes Then
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA)
                Cancel = -1
            End If
        End If

    End Sub
#End Region
#Region "Form_Unload"
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region
#Region "Grid1_Click"
    Private Sub Grid1_Click() Handles Grid1.Click
        'Descrição: Vai buscar detalhes no banco e coloca em tela
        '          em janelas de edição "Txt"
        'Entrada: N/A
        'Saida: N/A

        On Error Resume Next
        With Grid1
            .Col = 0
            ' An empty code cell, such as a blank row below the list, acts as Cancel and clears
            ' the fields.
            If .Text = "" Then
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCANCELA)
                Exit Sub
            End If

            'A chave primaria
            Me.txCodSubGrupo.Text = .Text

            'Neste ponto, caso haja outras tabelas(Dependentes desta)
            'Dar um select nelas para visualizar melhor os dados

            With oGrupam
                .CodGrupoFE = A_CCrl.CV_sCodigo
                .CodCursoFE = Me.txCodSubGrupo.Text
                .TotalSet = False
                ' Loads only the clicked course. fLoading stays set while the fields are filled,
                ' so viewing a record does not activate Save.
                .MontaSet()
                If .Retorno = 0 Then
                    fLoading = True
                    Me.txDenominacao.Text = .NomeCurso
                    Me.txEnfase.Text = .Enfase
                    Me.txInstituicao.Text = .Entidade
                    If oGrupam.InstitPublicaPrivada = 1 Then
                        Me.opTpInstit(0).Value = True
                    Else
                        Me.opTpInstit(1).Value = True
                    End If
                    Me.txRua.Text = .EndRua
                    Me.txNro.Text = .EndNumero
                    Me.txCompl.Text = .EndComplem
                    Me.txBairro.Text = .EndBairro
                    Me.txMunic.Text = .EndCidade
                    Me.txUF.Text = .EndEstado
                    Me.txeCEP.Text = .EndCEP
                    Me.txTel.Text = .Telefone
                    Me.txEMail.Text = .Email
                    Me.txPais.Text = .Pais
                    Me.txObservacao.Text = .Observacao1 + .Observacao2 + .Observacao3 + .Observacao4
                    fLoading = False
                End If
            End With
            Me.SSTab1.Tab = 0
            Me.CRTBAR1.CR_SetBarra("21121")

            ' Selects from column 0 to the last column so the whole row is highlighted.
            .Col = 0
            .ColSel = .Cols - 1
        End With
    End Sub
#End Region
#Region "Grid1_DblClick"
    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        'Descrição: Inicia rotina de edição da linha selecionada
        'Entrada: N/A
        'Saida: N/A

        On Error Resume Next
        With Grid1
            .Col = 0
            ' Double-clicking a blank row cancels, just as a single click does.
            If .Text = "" Then
                Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCANCELA)
                Exit Sub
            End If
            'Puxa os dados para os campos
            'A chave primaria
            Me.txCodSubGrupo.Text = .Text

            ' Delegates to the EDITA toolbar case, which reloads the course, enables the edit
            ' frame and locks the grid.
            Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEDITA)

            .ColSel = .Cols - 1

        End With
    End Sub
#End Region
#Region "sMontaGrid"
    Private Sub sMontaGrid()


        On Error GoTo sMontaGrid_Error
        ' DoEvents here and after each record lets the window repaint while the list is read.
        VB6.VB6Methods.DoEvents6()
        Dim i As Short
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbHourglass

        Me.Grid1.Clear()
        Call sMontaCabec()

        With oGrupam
            ' Tabela associativa, a tabela principal é a fixa.
            .CodGrupoFE = A_CCrl.CV_sCodigo
            ' TotalSet True loads every course of the group. Retorno stays 0 while there is a
            ' current record, and LeProximo advances until it is not.
            .TotalSet = True
            .MontaSet()

            ' With no courses, or on failure, the grid keeps only its header.
            If .Retorno <> 0 Then
                Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If
            ' Data rows start at 1, below the header row.
            i = 1
            Do While .Retorno = 0
                Me.Grid1.Row = i
                Me.Grid1.Col = 0
                Me.Grid1.ColAlignment(0) = 5
                Me.Grid1.Text = CStr(.CodCursoFE)
                Me.Grid1.Col = 1
                Me.Grid1.ColAlignment(1) = 2
                Me.Grid1.Text = CStr(.NomeCurso)
                Me.Grid1.Col = 2
                Me.Grid1.ColAlignment(2) = 5
                Me.Grid1.Text = .Entidade
                i = i + 1
                ' Grows the grid one row ahead of need. For example, with 11 rows, writing row 10
                ' makes i equal 11, so Rows becomes 12 and row 11 is ready for the next record.
                If i > Me.Grid1.Rows - 1 Then
                    Me.Grid1.Rows = i + 1
                End If
                .LeProximo()
                VB6.VB6Methods.DoEvents6()
            Loop

        End With
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

sMontaGrid_Error:
        ' A read error stops the listing part-way, leaving the rows already written on screen.
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region
#Region "opTpInstit_Click"
    Private Sub opTpInstit_Click(ByRef Index As Short)
        ' Index is not used: either option activates Save unless a record is being loaded.
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "PL1_Change"
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Indice matches the PL1.Indice set in cmdPList_Click, so index 0 fills the state field.
        Select Case Indice
            Case 0 'Estado
                ' Status False means nothing was chosen and clears the state. Otherwise the picked
                ' code is stored in upper case, and setting txUF.Text raises txUF_Change, which
                ' activates Save.
                If Status = False Then
                    Me.txUF.Text = ""
                Else
                    Me.txUF.Text = UCase(PL1.Retorno1)
                End If
        End Select
        ' Ends the hourglass started in cmdPList_Click.
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region
#Region "PL1_TrapError"
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist failures are shown through the same error routine as the toolbar, labelled
        ' Picklist, and the pointer is then restored.
        oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Picklist", Tipo)
        Me.MousePointer = VB6.VBRUN.MousePointerConstants.vbDefault
    End Sub
#End Region
#Region "txBairro_Change"
    Private Sub txBairro_Change() Handles txBairro.Change
        ' Every field Change handler below follows this pattern: a user edit activates Save, while
        ' a fill done under fLoading does not.
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txCodSubGrupo_Change"
    Private Sub txCodSubGrupo_Change() Handles txCodSubGrupo.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txCompl_Change"
    Private Sub txCompl_Change() Handles txCompl.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txDenominacao_Change"
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txeCEP_Change"
    Private Sub txeCEP_Change() Handles txeCEP.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txEMail_Change"
    Private Sub txEMail_Change() Handles txEMail.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txEnfase_Change"
    Private Sub txEnfase_Change() Handles txEnfase.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txInstituicao_Change"
    Private Sub txInstituicao_Change() Handles txInstituicao.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txMunic_Change"
    Private Sub txMunic_Change() Handles txMunic.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txNro_Change"
    Private Sub txNro_Change() Handles txNro.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txObservacao_Change"
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "TxPais_Change"
    Private Sub TxPais_Change() Handles txPais.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txRua_Change"
    Private Sub txRua_Change() Handles txRua.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txTel_Change"
    Private Sub txTel_Change() Handles txTel.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txUF_Change"
    Private Sub txUF_Change() Handles txUF.Change
        If fLoading Then
            Exit Sub
        End If
        Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSALVA, CRToolBar80.crEnumTBBotaoStatus.CRTBATIVO)
    End Sub
#End Region
#Region "txUF_KeyPress"
    Private Sub txUF_KeyPress(ByRef KeyAscii As Short) Handles txUF.KeyPress
        ' Enter (KeyAscii 13) validates the typed state, and other keys pass through unchanged. An
        ' empty field skips the check because the state is optional.
        If KeyAscii = 13 Then
            'Checar o preenchimento
            If Trim(Me.txUF.Text) = "" Then
                Exit Sub
            End If
            ' Upper-casing raises txUF_Change and so activates Save.
            Me.txUF.Text = UCase(Me.txUF.Text)
            ' Runs the same ESTADO lookup as SALVA, so an unknown code is reported before saving,
            ' on the second tab where the field lives.
            If oModObj.CR_fGetDescrCarac("ESTADO", Me.txUF.Text) = "" Then
                oErr.CR_Msg(24, 16, "Crítica")
                'o SSTab esta no form com zero para indicação, o tab(1) é o segundo
                Me.SSTab1.Tab = 1
                Me.txUF.SetFocus()
                Exit Sub
            End If
        End If
    End Sub
#End Region
End Class
