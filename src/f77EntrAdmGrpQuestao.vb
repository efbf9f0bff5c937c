Option Strict Off
Option Explicit On
''' <summary>
''' Cadastros > Entrevista de Admissão > Grupos de Questões: groups the interview questions are
''' filed under (CRL_QUESTAOADM_GRUPO).
''' </summary>
Friend Class f77EntrAdmGrpQuestao
    Inherits VBLibrary.VB6Form

    ''' <summary>1 while a new group is being added, 2 while one is being edited, 0 otherwise.</summary>
    Dim iModoEdicao As Short
    ''' <summary>
    ''' True while code fills the text boxes, so txCampo_Change does not enable Save.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Reads, saves and deletes groups; CodGrupo selects the group.
    ''' </summary>
    Dim oGrupo As New o77EntrAdmGrupoQuestao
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
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' The form is browsing when iModoEdicao is 0, adding when 1 and editing when 2; the toolbar
    ''' buttons move it between these.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            ' Adding clears the fields and unlocks the code.
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                sLimpa()
                iModoEdicao = 1
                txCodigo.Enabled = True
                sEdicao("Inclusão")
                txCodigo.SetFocus()
            Case "EDITA"
                ' Editing reloads the group from the database rather than trusting the grid; a
                ' nonzero Retorno leaves the form browsing, and the code is locked as the key.
                If Trim(txCodigo.Text) = "" Then Exit Sub
                With oGrupo
                    .CodGrupo = txCodigo.Text
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno <> 0 Then Exit Sub
                    fLoading = True
                    txDenominacao.Text = .Denominacao
                    fLoading = False
                End With
                iModoEdicao = 2
                txCodigo.Enabled = False
                sEdicao("Edição")
                txDenominacao.SetFocus()
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                ' Code and denomination are both required before saving.
                If Trim(txCodigo.Text) = "" Then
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
                    .CodGrupo = Trim(txCodigo.Text)
                    .Denominacao = Trim(txDenominacao.Text)
                    .BuscaChave()
                    ' Salva uses iModoEdicao to choose insert or update; Retorno 0 audits and
                    ' returns to browsing, 15 and 45 are shown as messages, and any other value
                    ' leaves the form in edit mode.
                    .Salva(iModoEdicao)
                    Select Case .Retorno
                        Case 0
                            CR77Lib.oAudit.CR_Registra("EntrAdm/GruposQuestao/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Código: " & .CodGrupo)
                            sCancela()
                        Case 15, 45
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Crítica")
                    End Select
                End With
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If Trim(txCodigo.Text) = "" Then Exit Sub
                ' A group that still holds questions stays.
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT eqsCodQuestao FROM CRL_ENTRADM_QUESTAO WHERE eqsCodGrupo='" & Replace(txCodigo.Text, "'", "''") & "'", "Grupo de Questões") Then Exit Sub
                ' Only a Yes answer deletes.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Grupo de Questões") <> vbYes Then Exit Sub
                With oGrupo
                    .CodGrupo = txCodigo.Text
                    .Exclui()
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("EntrAdm/GruposQuestao/Exclui/Código: " & txCodigo.Text)
                        sCancela()
                    End If
                End With
            Case "CANCELA"
                sCancela()
        End Select

Trata_Final:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Final
    End Sub

    ''' <summary>
    ''' fLoading keeps the clearing from enabling Save.
    ''' </summary>
    Private Sub sLimpa()
        fLoading = True
        txCodigo.Text = ""
        txDenominacao.Text = ""
        fLoading = False
    End Sub

    ''' <summary>
    ''' The grid is disabled so the selection cannot change while a record is edited.
    ''' </summary>
    Private Sub sEdicao(ByVal sTitulo As String)
        frEdicao.Enabled = True
        frEdicao.Caption = sTitulo
        Grid1.Enabled = False
        CRTBAR1.CR_SetBarra("2221100")
    End Sub

    ''' <summary>
    ''' Returns to browsing and reloads the grid, so it shows the database after a save or delete.
    ''' </summary>
    Private Sub sCancela()
        sLimpa()
        iModoEdicao = 0
        frEdicao.Enabled = False
        frEdicao.Caption = "<>"
        Grid1.Enabled = True
        CRTBAR1.CR_SetBarra("1222200")
        sMontaGrid()
    End Sub

    ''' <summary>
    ''' Row 0 is the header and Rows stays at iLin + 2, so one blank row trails the data: 3 groups
    ''' give 5 rows, data in 1–3, row 4 empty.
    ''' </summary>
    Private Sub sMontaGrid()
        Dim iLin As Integer = 1
        Grid1.Clear()
        Grid1.Rows = 2
        sCel(0, 0, "Grupo")
        sCel(0, 1, "Denominação")
        With oGrupo
            ' TotalSet True reads every group; LeProximo advances until Retorno is nonzero.
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                Grid1.Rows = iLin + 2
                sCel(iLin, 0, .CodGrupo)
                sCel(iLin, 1, .Denominacao)
                iLin += 1
                .LeProximo()
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Moves the grid's current cell as a side effect before setting its text.
    ''' </summary>
    Private Sub sCel(ByVal r As Integer, ByVal c As Integer, ByVal t As String)
        Grid1.Row = r
        Grid1.Col = c
        Grid1.Text = t
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioEntrGrpQst

        CR77LibLogin.SetaConexao(oGrupo.BD)
        oGrupo.TipoBanco = CR77LibLogin.HSIS.BDClasse

        Grid1.Cols = 2
        Grid1.set_ColWidth(0, 1200)
        Grid1.set_ColWidth(1, 5800)
        sCancela()
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' An active Save button means unsaved changes; answering Yes saves and cancels the close,
        ' while No closes without saving.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotSalva) Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        Grid1.Col = 0
        ' Clicks on the header or on a blank row are ignored.
        If Grid1.Row < 1 OrElse Grid1.Text = "" Then Exit Sub
        fLoading = True
        txCodigo.Text = Grid1.Text
        Grid1.Col = 1
        txDenominacao.Text = Grid1.Text
        fLoading = False
        Grid1.Col = 0
        ' Selects the whole row and enables the buttons for a chosen group.
        Grid1.ColSel = Grid1.Cols - 1
        CRTBAR1.CR_SetBarra("2112100")
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        ' Double-click edits only when the Edit button is active.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotEditar) Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEditar)
    End Sub

    Private Sub txCampo_Change() Handles txCodigo.Change, txDenominacao.Change
        ' Only typing in add or edit mode enables Save; filling by code or browsing does not.
        If fLoading OrElse iModoEdicao = 0 Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodigo As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.txCodigo = New VBLibrary.VB6TextBox
        Me.txDenominacao = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.SuspendLayout()
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Size = New System.Drawing.Size(500, 39)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.FixedCols = 0
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Location = New System.Drawing.Point(8, 46)
        Me.Grid1.Size = New System.Drawing.Size(484, 220)
        Me.Grid1.TabIndex = 0
        Me.Label1.Text = "Grupo"
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.txCodigo.Name = "txCodigo"
        Me.txCodigo.MaxLength = 10
        Me.txCodigo.Location = New System.Drawing.Point(94, 20)
        Me.txCodigo.Size = New System.Drawing.Size(80, 20)
        Me.txCodigo.TabIndex = 1
        Me.Label2.Text = "Denominação"
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Location = New System.Drawing.Point(94, 46)
        Me.txDenominacao.Size = New System.Drawing.Size(376, 20)
        Me.txDenominacao.TabIndex = 2
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(8, 272)
        Me.frEdicao.Size = New System.Drawing.Size(484, 78)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.txCodigo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.ClientSize = New System.Drawing.Size(500, 358)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77EntrAdmGrpQuestao"
        Me.Text = "Grupos de Questões"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
