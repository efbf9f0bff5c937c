''' <summary>
''' Maintains groups of courses: a grid lists the groups read through oGrupo, and toolbar buttons
''' drive inclusion, editing, deletion, saving, cancelling and printing. Clicking a row copies its
''' values into the edit fields, and double-clicking also presses Edit, which reloads that record
''' through oGrupo. The handlers share state: iModoEdicao is passed to Salva (1 while including, 0
''' after Cancel), fLoading stops the Change handlers from enabling Save while code fills the
''' fields, and lsUsrPrivInd holds the privileges checked before each protected action. Form_Load
''' must give oGrupo and PL1 their connection before sMontaGrid or any toolbar action runs.
''' </summary>
Friend Class f77GrpFE

Inherits VBLibrary.VB6Form
    Dim iModoEdicao As Short
    Dim fLoading As Boolean
    ''' <summary>
    ''' Created with the form and reused by every handler, so properties set by one action stay in
    ''' place for the next.
    ''' </summary>
    Dim oGrupo As New o76CVGrpFormEscolar
    ''' <summary>
    ''' Read once in Form_Load; each privilege check in CRTBAR1_Clicado passes it along with the
    ''' privilege needed.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000})
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Writes the four captions into row 0; sMontaGrid calls it right after Grid1.Clear, which also
    ''' wipes that row.
    ''' </summary>
    Private Sub sMontaCabec()
        Grid1.Row = 0
        Grid1.Col = 0
        Grid1.Text = "Cód."
        Grid1.Col = 1
        Grid1.Text = "Denominação"
        Grid1.Col = 2
        Grid1.Text = "Nível"
        Grid1.Col = 3
        Grid1.Text = "Descrição Nível"
    End Sub

    ''' <summary>
    ''' Sets PL1.Indice to the button index so PL1_Change knows which field gets the choice; only
    ''' index 0 (course levels) is configured. The hourglass set here is reset by PL1_Change or
    ''' PL1_TrapError.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLCaracteristica
                PL1.Sql = "NIVELCUR"
                PL1.Titulo = "Níveis de Cursos"
        End Select
        PL1.Ativa()
    End Sub

    Private Sub cmdSubGrupo_Click() Handles cmdSubGrupo.Click
        ' The code and denomination reach f77GrpCursosFE through A_CCrl; Show(1) opens it modally,
        ' so this form waits until it closes.
        A_CCrl.CV_sCodigo = txCodigo.Text
        A_CCrl.CV_sDenom = txDenominacao.Text
        My.Forms.f77GrpCursosFE.Show(1)

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Errors go to Trata_Erro, which reports them and resumes at Trata_Final so the mouse
        ' pointer is always restored.
        On Error GoTo Trata_Erro

        Dim sSQL As String = ""

        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                'Verifica se o usuario poder incluir
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then
                    Exit Sub
                End If
                CRTBAR1.CR_SetBarra("2221102")
                txCodigo.Text = ""
                txDenominacao.Text = ""
                txNivel.Text = ""
                lblNivel.Caption = ""
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                iModoEdicao = 1
                ' The grid is disabled so a row click cannot overwrite the fields during an
                ' inclusion.
                Grid1.Enabled = False
                txCodigo.SetFocus()
            Case "EXCLUI"
                'Verifica se o usuario poder excluir
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then
                    Exit Sub
                End If
                sSQL = "SELECT cfeCodGrupoFE FROM CRL_GRUPO_CURSO_FE"
                ' Single quotes are doubled so a code such as 1'2 stays inside the SQL literal as
                ' 1''2.
                sSQL = sSQL & " WHERE cfeCodGrupoFE='" & Replace(txCodigo.Text, "'", "''") & "'"
                ' When CR_fNaoPodeExcluir returns true for this query on CRL_GRUPO_CURSO_FE, the
                ' deletion stops before any confirmation is asked.
                If CR77Lib.oModObj.CR_fNaoPodeExcluir(sSQL, "Grupo de Cursos") Then
                    Exit Sub
                End If

                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Grupo de Cursos") <> vbYes Then
                    Exit Sub
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oGrupo
                    .CodGrupo = txCodigo.Text
                    .Exclui()
                    ' A Retorno of 0 marks success throughout; the audit entry and grid rebuild
                    ' happen only then.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("GruposCurso/Exclui/Código: " & txCodigo.Text)
                        sMontaGrid()
                    End If
                End With
            Case "EDITA"
                ' Edit uses the code already placed in txCodigo by a grid click; TotalSet False,
                ' unlike sMontaGrid's True, loads just that record.
                cmdSubGrupo.Enabled = False
                CRTBAR1.CR_SetBarra("2222102")
                With oGrupo
                    .CodGrupo = txCodigo.Text
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        ' fLoading is raised around the assignments so the Change events of
                        ' txDenominacao and txNivel do not enable Save for values that came from
                        ' the database.
                        fLoading = True
                        Grid1.Enabled = False
                        frEdicao.Enabled = True
                        frEdicao.Caption = "Edição"
                        txDenominacao.Text = .Denominacao
                        txNivel.Text = .CodNivel
                        lblNivel.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", VBLibrary.VB6SpecialMethods.ByVal6(.CodNivel))
                        fLoading = False
                    End If
                End With
            Case "SALVA"
                'Verifica se o usuario poder salvar
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then
                    Exit Sub
                End If
                'Valida codigo
                If Not VBLibrary.VB6Methods.IsNumeric6(txCodigo.Text) Or Trim(txCodigo.Text) = "0" Then
                    CR77Lib.oErr.CR_Msg(126, 16, "Crítica")
                    txCodigo.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                With oGrupo
                    .CodGrupo = txCodigo.Text
                    .Denominacao = txDenominacao.Text
                    .CodNivel = txNivel.Text
                    .BuscaChave()
                    .Salva(iModoEdicao)
                    If .Retorno = 0 Then
                        ' For example, including code 12 records "GruposCurso/Inclui/Código: 12";
                        ' any other mode records "Edita".
                        CR77Lib.oAudit.CR_Registra("GruposCurso/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodigo.Text)
                        ' Pressing Incluir after a successful save clears the fields and sets mode
                        ' 1, ready for the next record.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotIncluir)
                    End If
                End With
            Case "CANCELA"
                txCodigo.Text = ""
                txDenominacao.Text = ""
                txNivel.Text = ""
                lblNivel.Caption = ""
                frEdicao.Enabled = False
                frEdicao.Caption = "<>"
                iModoEdicao = 0
                cmdSubGrupo.Enabled = False
                ' Cancel re-enables the grid and rebuilds it, and sMontaGrid then restores the
                ' enabled state read here.
                Grid1.Enabled = True
                CRTBAR1.CR_SetBarra("1222201")
                sMontaGrid()
            Case "IMPRIME"
                'Verifica se o usuario poder Imprimir
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprimir, 0) Then
                    Exit Sub
                End If

                A_CCrl.CV_sCodigo = txCodigo.Text

                ' Show(0) is modeless, so this form keeps running and refreshes at once; the code
                ' travels through A_CCrl.
                My.Forms.f77GruposFEImprime.Show(0)
                Me.Refresh()

        End Select

Trata_Final:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        ' Reset here so an error while Edit fills the fields does not leave Save permanently
        ' suppressed.
        fLoading = False
        Resume Trata_Final
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        Me.Top = 45
        Me.Left = 45

        'Ajusta barra de titulo
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        'Exibe barra
        CRTBAR1.CR_SetBarra("1222201")

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Privileges and the connections below must be set before sMontaGrid, which is the first
        ' call to use oGrupo.
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioUsuario

        lblNivel.Caption = ""

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With
        With oGrupo
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        ' Sizes the grid to its height, e.g. a height of 2300 gives 2300 / 230 + 1 = 11 rows,
        ' header included.
        Grid1.Rows = (Grid1.Height / 230) + 1
        Grid1.Cols = 4
        Grid1.set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_FixedAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        Grid1.set_ColWidth(0, 1000)
        Grid1.set_ColWidth(1, 3000)
        Grid1.set_ColWidth(2, 600)
        Grid1.set_ColWidth(3, 3000)

        Call sMontaGrid()
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' An active Save button means unsaved changes; answering Yes saves and cancels the close,
        ' while No lets the form close unsaved.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotSalva) Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        On Error Resume Next
        With Grid1
            .Col = 0
            ' An empty code cell means a row past the data, so the click starts a new inclusion
            ' instead.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotIncluir)
                Exit Sub
            End If
            txCodigo.Text = .Text
            .Col = 1
            txDenominacao.Text = .Text
            .Col = 2
            txNivel.Text = .Text
            .Col = 3
            ' The level description is looked up again from txNivel rather than read from column
            ' 3.
            lblNivel.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", txNivel.Text)
            cmdSubGrupo.Enabled = True
            CRTBAR1.CR_SetBarra("2112101")
            .Col = 0
            ' With Col 0 and ColSel at the last column, the whole row is highlighted.
            .ColSel = .Cols - 1
        End With
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        On Error Resume Next
        With Grid1
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotIncluir)
                Exit Sub
            End If
            txCodigo.Text = .Text
            ' Only the code is copied; the Edit button reloads the remaining fields from oGrupo.
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEditar)
            .ColSel = .Cols - 1
        End With
    End Sub

    Private Sub sMontaGrid()

        On Error GoTo Trata_Erro
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Grid1.Enabled is saved and restored on every exit, so a rebuild during an inclusion
        ' leaves the grid disabled.
        Dim bGridAtivo As Boolean = Grid1.Enabled
        Grid1.Enabled = False

        Grid1.Clear()
        Call sMontaCabec()

        With oGrupo

            .TotalSet = True
            ' MontaSet reads the first record and each LeProximo the next; any nonzero Retorno
            ' ends the loop.
            .MontaSet()

            ' When the first read fails, the grid keeps only its header row.
            If .Retorno <> 0 Then
                Grid1.Enabled = bGridAtivo
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            Dim iCount As Short

            ' Row 0 holds the headers, so data starts at row 1.
            iCount = 1
            Do While .Retorno = 0
                Grid1.Row = iCount
                Grid1.Col = 0
                Grid1.set_ColAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                Grid1.Text = .CodGrupo
                Grid1.Col = 1
                Grid1.set_ColAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                Grid1.Text = .Denominacao
                Grid1.Col = 2
                Grid1.set_ColAlignment(2, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                Grid1.Text = .CodNivel
                Grid1.Col = 3
                Grid1.set_ColAlignment(3, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                Grid1.Text = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", VBLibrary.VB6SpecialMethods.ByVal6(.CodNivel))

                iCount = iCount + 1
                ' Keeps one blank row after the last record: with 11 rows, filling row 10 makes
                ' iCount 11, so Rows becomes 12; Grid1_Click relies on such empty rows to start an
                ' inclusion.
                If iCount > Grid1.Rows - 1 Then
                    Grid1.Rows = iCount + 1
                End If
                .LeProximo()
                ' This lets the window repaint during a long load, but toolbar events can
                ' then run while the grid is only partly filled.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With

Trata_Final:
        Grid1.Enabled = bGridAtivo
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Grid1.Enabled = bGridAtivo
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Status is false when no choice was made, leaving the fields untouched; a choice fills
        ' txNivel, whose Change event then enables Save.
        If Status Then
            Select Case Indice
                Case 0
                    txNivel.Text = PL1.Retorno1
                    lblNivel.Caption = PL1.Retorno2
            End Select
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Any edit outside fLoading enables Save, which Form_QueryUnload then treats as unsaved
    ''' changes.
    ''' </summary>
    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

    Private Sub txNivel_Change() Handles txNivel.Change
        If fLoading Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

End Class
