Option Strict Off
Option Explicit On
''' <summary>
''' Cadastros > Entrevista de Admissão > Cadastro de Questões: the interview questions
''' (CRL_ENTRADM_QUESTAO), each with a type and a group picked from their tables.
''' </summary>
Friend Class f77EntrAdmQuestoes
    Inherits VBLibrary.VB6Form

    ''' <summary>1 while a new question is being added, 2 while one is being edited, 0 otherwise.</summary>
    Dim iModoEdicao As Short
    Dim fLoading As Boolean
    Dim oQuestao As New o77EntrAdmQuestoes
    Dim oTipo As New o77EntrAdmTipoQuestao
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
    ''' Each toolbar key runs one step of the add, edit, save and delete cycle. iModoEdicao is set
    ''' by INCLUI or EDITA and read by SALVA, which passes it to Salva. Any runtime error jumps to
    ''' Trata_Erro.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                ' SAI leaves before Trata_Final, so the mouse pointer is not reset on this path.
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                sLimpa()
                ' The code is the next free number; it is not typed.
                txCodigo.Text = CStr(oQuestao.ProximoRegistro())
                iModoEdicao = 1
                sEdicao("Inclusão")
            Case "EDITA"
                ' The record is reloaded from the database using the code in txCodigo, which
                ' Grid1_Click filled. If the code is not found, the form stays in browse mode.
                If Not fCarrega(CShort(Val(txCodigo.Text))) Then Exit Sub
                iModoEdicao = 2
                sEdicao("Edição")
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                ' lblTipo and lblGrupo are filled only by fCarrega or by the picklist in
                ' PL1_Change, and txTipo and txGrupo are disabled in the designer. An empty
                ' caption therefore means no type or group was picked.
                If lblTipo.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    cmdPlTipo.Focus()
                    Exit Sub
                End If
                If lblGrupo.Caption = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    cmdPlGrupo.Focus()
                    Exit Sub
                End If
                ' Trim makes text made only of spaces count as empty.
                If Trim(txTexto.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txTexto.SetFocus()
                    Exit Sub
                End If
                With oQuestao
                    .CodQuestao = CShort(Val(txCodigo.Text))
                    ' Val turns a non-numeric type into 0. The group code is stored as text.
                    .TipoQuestao = CShort(Val(txTipo.Text))
                    .CodGrupo = txGrupo.Text
                    .texto = Trim(txTexto.Text)
                    .texto1 = Trim(txTexto1.Text)
                    .BuscaChave()
                    .Salva(iModoEdicao)
                    ' Retorno 0 is success: it is audited, then sCancela resets the form and
                    ' rebuilds the grid. Codes 15 and 45 are shown as messages. Any other value
                    ' leaves the form in edit mode with no message from this handler.
                    Select Case .Retorno
                        Case 0
                            ' Editing question 7, for example, logs
                            ' "EntrAdm/Questoes/Edita/Código: 7".
                            CR77Lib.oAudit.CR_Registra("EntrAdm/Questoes/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodigo.Text)
                            sCancela()
                        Case 15, 45
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Crítica")
                    End Select
                End With
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                ' An empty code means no record is selected, so nothing happens.
                If Trim(txCodigo.Text) = "" Then Exit Sub
                ' A question that is part of an interview form stays.
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT efdCodQuestao FROM CRL_ENTRADM_FICHADET WHERE efdCodQuestao=" & CShort(Val(txCodigo.Text)), "Questão") Then Exit Sub
                ' Only a Yes answer to the confirmation goes on to the delete.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Questão") <> vbYes Then Exit Sub
                With oQuestao
                    .CodQuestao = CShort(Val(txCodigo.Text))
                    .Exclui()
                    ' When Retorno is not 0, the record stays shown and the form is not reset.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("EntrAdm/Questoes/Exclui/Código: " & txCodigo.Text)
                        sCancela()
                    End If
                End With
            Case "CANCELA"
                sCancela()
        End Select

' This is reached when a branch runs to its end and after an error. Branches that Exit Sub early
' skip the pointer reset.
Trata_Final:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        ' The error number and description are shown, then control resumes at Trata_Final.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Final
    End Sub

    ''' <summary>Loads one question into the fields; False when it is not found.</summary>
    Private Function fCarrega(ByVal iCodigo As Short) As Boolean
        ' With TotalSet False, MontaSet runs for the single key in CodQuestao. sMontaGrid sets
        ' TotalSet True for the full scan on the same object, so each caller sets these flags
        ' again first.
        With oQuestao
            .CodQuestao = iCodigo
            .TotalSet = False
            .MontaSet()
            If .Retorno <> 0 Then Return False
            ' fLoading stays True while fields are filled, so txCampo_Change does not enable Save
            ' for these writes.
            fLoading = True
            txCodigo.Text = CStr(.CodQuestao)
            txTipo.Text = CStr(.TipoQuestao)
            ' The type's description is looked up through oTipo, while the group's description
            ' comes with the question record.
            lblTipo.Caption = fDenomTipo(.TipoQuestao)
            txGrupo.Text = .CodGrupo
            lblGrupo.Caption = .DenomGrupo
            txTexto.Text = .texto
            txTexto1.Text = .texto1
            fLoading = False
        End With
        Return True
    End Function

    ''' <summary>
    ''' Returns an empty string when the type is not found. That leaves lblTipo empty, so SALVA
    ''' rejects the record until a type is picked again.
    ''' </summary>
    Private Function fDenomTipo(ByVal iTipo As Short) As String
        oTipo.TipoQuestao = iTipo
        oTipo.TotalSet = False
        oTipo.MontaSet()
        Return If(oTipo.Retorno = 0, oTipo.Denominacao, "")
    End Function

    Private Sub sLimpa()
        ' Clearing under fLoading keeps the Save button state unchanged.
        fLoading = True
        txCodigo.Text = ""
        txTipo.Text = ""
        lblTipo.Caption = ""
        txGrupo.Text = ""
        lblGrupo.Caption = ""
        txTexto.Text = ""
        txTexto1.Text = ""
        fLoading = False
    End Sub

    Private Sub sEdicao(ByVal sTitulo As String)
        ' The grid is disabled so the selection cannot change in the middle of an edit.
        frEdicao.Enabled = True
        frEdicao.Caption = sTitulo
        Grid1.Enabled = False
        CRTBAR1.CR_SetBarra("2221100")
        ' Focus goes to the text field because code, type and group cannot be typed.
        txTexto.SetFocus()
    End Sub

    Private Sub sCancela()
        ' The fields are cleared before iModoEdicao returns to 0. The grid is rebuilt from the
        ' database so saved or deleted records show at once. Form_Load also uses this to reach the
        ' initial browse state.
        sLimpa()
        iModoEdicao = 0
        frEdicao.Enabled = False
        frEdicao.Caption = "<>"
        Grid1.Enabled = True
        CRTBAR1.CR_SetBarra("1222200")
        sMontaGrid()
    End Sub

    Private Sub sMontaGrid()
        ' Row 0 holds the headers, and records start at row 1.
        Dim iLin As Integer = 1
        Grid1.Clear()
        Grid1.Rows = 2
        sCel(0, 0, "Código")
        sCel(0, 1, "Grupo")
        sCel(0, 2, "Tipo")
        sCel(0, 3, "Texto")
        With oQuestao
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet()
            Do While .Retorno = 0
                ' Rows stays one past the last record. With three records, Rows goes 3, 4, 5,
                ' leaving row 4 empty; with none it stays 2. Grid1_Click ignores rows whose first
                ' column is empty.
                Grid1.Rows = iLin + 2
                sCel(iLin, 0, CStr(.CodQuestao))
                sCel(iLin, 1, .CodGrupo)
                sCel(iLin, 2, CStr(.TipoQuestao))
                sCel(iLin, 3, .texto)
                iLin += 1
                ' LeProximo advances the scan, and the loop ends when Retorno is no longer 0.
                .LeProximo()
            Loop
        End With
    End Sub

    Private Sub sCel(ByVal r As Integer, ByVal c As Integer, ByVal t As String)
        ' This moves the grid's current cell as a side effect. Callers that read Grid1.Text set
        ' Row and Col again first.
        Grid1.Row = r
        Grid1.Col = c
        Grid1.Text = t
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' The privilege key must be set before any toolbar action checks it.
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioEntrCadQst

        ' The connections for both data objects and the picklist are set before sCancela, because
        ' sMontaGrid queries the database straight away.
        CR77LibLogin.SetaConexao(oQuestao.BD)
        oQuestao.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(oTipo.BD)
        oTipo.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(PL1.DBConexao)
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse

        ' The four columns match the headers written in sMontaGrid.
        Grid1.Cols = 4
        Grid1.set_ColWidth(0, 800)
        Grid1.set_ColWidth(1, 900)
        Grid1.set_ColWidth(2, 600)
        Grid1.set_ColWidth(3, 5400)
        sCancela()
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' An active Save button means the user changed something during an add or edit. A Yes
        ' answer runs Save and cancels the unload, so the form stays open. A No answer lets it
        ' close without saving.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotSalva) Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        Grid1.Col = 0
        ' The header row and empty rows are ignored.
        If Grid1.Row < 1 OrElse Grid1.Text = "" Then Exit Sub
        If Not fCarrega(CShort(Val(Grid1.Text))) Then Exit Sub
        Grid1.Col = 0
        ' Setting ColSel to the last column highlights the whole row.
        Grid1.ColSel = Grid1.Cols - 1
        CRTBAR1.CR_SetBarra("2112100")
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        ' A double-click acts as Edit only when the Edit button is enabled, which happens after a
        ' click has loaded a record.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotEditar) Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEditar)
    End Sub

    Private Sub cmdPlTipo_Click() Handles cmdPlTipo.Click
        ' Indice 0 tells PL1_Change to fill the type fields with the picked code and description.
        PL1.Indice = 0
        PL1.Tipo = 0
        PL1.Titulo = "Tipos de Questões"
        PL1.Campo1 = "etqTipoQuestao"
        PL1.Campo2 = "etqDenominacao"
        PL1.Sql = "CRL_ENTRADM_TPQUESTAO"
        PL1.SqlOrdCod = "ORDER BY etqTipoQuestao ASC"
        PL1.SqlOrdAlfa = "ORDER BY etqDenominacao ASC"
        PL1.Ativa()
    End Sub

    Private Sub cmdPlGrupo_Click() Handles cmdPlGrupo.Click
        ' Indice 1 tells PL1_Change to fill the group fields.
        PL1.Indice = 1
        PL1.Tipo = 0
        PL1.Titulo = "Grupos de Questões"
        PL1.Campo1 = "egrCodGrupo"
        PL1.Campo2 = "egrDenominacao"
        PL1.Sql = "CRL_QUESTAOADM_GRUPO"
        PL1.SqlOrdCod = "ORDER BY egrCodGrupo ASC"
        PL1.SqlOrdAlfa = "ORDER BY egrDenominacao ASC"
        PL1.Ativa()
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' When Status is False nothing was picked, so the fields keep their values. Filling txTipo
        ' or txGrupo in edit mode raises txCampo_Change, which enables Save.
        If Status Then
            Select Case Indice
                Case 0
                    txTipo.Text = PL1.Retorno1
                    lblTipo.Caption = PL1.Retorno2
                Case 1
                    txGrupo.Text = PL1.Retorno1
                    lblGrupo.Caption = PL1.Retorno2
            End Select
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Picklist errors are shown in the same way as toolbar errors, and the pointer is reset.
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCampo_Change() Handles txTipo.Change, txGrupo.Change, txTexto.Change, txTexto1.Change
        ' Save is enabled only for user changes made during an add or edit.
        If fLoading OrElse iModoEdicao = 0 Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodigo As VBLibrary.VB6TextBox
    Public WithEvents txTipo As VBLibrary.VB6TextBox
    Public WithEvents cmdPlTipo As VBLibrary.VB6CommandButton
    Public WithEvents lblTipo As VBLibrary.VB6Label
    Public WithEvents txGrupo As VBLibrary.VB6TextBox
    Public WithEvents cmdPlGrupo As VBLibrary.VB6CommandButton
    Public WithEvents lblGrupo As VBLibrary.VB6Label
    Public WithEvents txTexto As VBLibrary.VB6TextBox
    Public WithEvents txTexto1 As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.PL1 = New CRPLst80.PL
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.txCodigo = New VBLibrary.VB6TextBox
        Me.txTipo = New VBLibrary.VB6TextBox
        Me.cmdPlTipo = New VBLibrary.VB6CommandButton
        Me.lblTipo = New VBLibrary.VB6Label
        Me.txGrupo = New VBLibrary.VB6TextBox
        Me.cmdPlGrupo = New VBLibrary.VB6CommandButton
        Me.lblGrupo = New VBLibrary.VB6Label
        Me.txTexto = New VBLibrary.VB6TextBox
        Me.txTexto1 = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.SuspendLayout()
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Size = New System.Drawing.Size(580, 39)
        Me.PL1.Name = "PL1"
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.Location = New System.Drawing.Point(548, 46)
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.FixedCols = 0
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Location = New System.Drawing.Point(8, 46)
        Me.Grid1.Size = New System.Drawing.Size(564, 220)
        Me.Grid1.TabIndex = 0
        Me.Label1.Text = "Questão"
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.txCodigo.Name = "txCodigo"
        Me.txCodigo.Enabled = False
        Me.txCodigo.Location = New System.Drawing.Point(84, 20)
        Me.txCodigo.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "Tipo"
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.txTipo.Name = "txTipo"
        Me.txTipo.Enabled = False
        Me.txTipo.Location = New System.Drawing.Point(84, 46)
        Me.txTipo.Size = New System.Drawing.Size(50, 20)
        Me.cmdPlTipo.Name = "cmdPlTipo"
        Me.cmdPlTipo.Text = "..."
        Me.cmdPlTipo.Location = New System.Drawing.Point(138, 45)
        Me.cmdPlTipo.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlTipo.TabIndex = 1
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.ForeColor = System.Drawing.Color.Blue
        Me.lblTipo.Location = New System.Drawing.Point(168, 48)
        Me.lblTipo.Size = New System.Drawing.Size(370, 16)
        Me.Label3.Text = "Grupo"
        Me.Label3.Location = New System.Drawing.Point(10, 74)
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.txGrupo.Name = "txGrupo"
        Me.txGrupo.Enabled = False
        Me.txGrupo.Location = New System.Drawing.Point(84, 72)
        Me.txGrupo.Size = New System.Drawing.Size(50, 20)
        Me.cmdPlGrupo.Name = "cmdPlGrupo"
        Me.cmdPlGrupo.Text = "..."
        Me.cmdPlGrupo.Location = New System.Drawing.Point(138, 71)
        Me.cmdPlGrupo.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlGrupo.TabIndex = 2
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupo.Location = New System.Drawing.Point(168, 74)
        Me.lblGrupo.Size = New System.Drawing.Size(370, 16)
        Me.Label4.Text = "Texto"
        Me.Label4.Location = New System.Drawing.Point(10, 100)
        Me.Label4.Size = New System.Drawing.Size(70, 16)
        Me.txTexto.Name = "txTexto"
        Me.txTexto.MaxLength = 250
        Me.txTexto.Multiline = True
        Me.txTexto.Location = New System.Drawing.Point(84, 98)
        Me.txTexto.Size = New System.Drawing.Size(460, 40)
        Me.txTexto.TabIndex = 3
        Me.Label5.Text = "Texto compl."
        Me.Label5.Location = New System.Drawing.Point(10, 146)
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.txTexto1.Name = "txTexto1"
        Me.txTexto1.MaxLength = 250
        Me.txTexto1.Location = New System.Drawing.Point(84, 144)
        Me.txTexto1.Size = New System.Drawing.Size(460, 20)
        Me.txTexto1.TabIndex = 4
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(8, 272)
        Me.frEdicao.Size = New System.Drawing.Size(564, 176)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.txCodigo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.txTipo)
        Me.frEdicao.Controls.Add(Me.cmdPlTipo)
        Me.frEdicao.Controls.Add(Me.lblTipo)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.txGrupo)
        Me.frEdicao.Controls.Add(Me.cmdPlGrupo)
        Me.frEdicao.Controls.Add(Me.lblGrupo)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.txTexto)
        Me.frEdicao.Controls.Add(Me.Label5)
        Me.frEdicao.Controls.Add(Me.txTexto1)
        Me.ClientSize = New System.Drawing.Size(580, 456)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77EntrAdmQuestoes"
        Me.Text = "Cadastro de Questões"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
