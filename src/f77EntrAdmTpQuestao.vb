Option Strict Off
Option Explicit On
''' <summary>
''' Cadastros > Entrevista de Admissão > Tipos de Questões: question types of the admission
''' interview (CRL_ENTRADM_TPQUESTAO) with their answer kind and number of columns.
''' </summary>
Friend Class f77EntrAdmTpQuestao
    Inherits VBLibrary.VB6Form

    ''' <summary>1 while a new type is being added, 2 while one is being edited, 0 otherwise.</summary>
    Dim iModoEdicao As Short
    ''' <summary>
    ''' fLoading is also checked by cbTipoResposta_Click, so loading a record does not overwrite its
    ''' number of columns.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' One object serves the load, save, delete, grid scan and column count. Each use sets
    ''' TipoQuestao or TotalSet before MontaSet.
    ''' </summary>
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
    ''' Each toolbar key runs one step of the add, edit, save and delete cycle. iModoEdicao carries
    ''' from INCLUI or EDITA to Salva, and errors go to Trata_Erro.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                sLimpa()
                ' The code is the next free number; it is not typed.
                txCodigo.Text = CStr(oTipo.ProximoRegistro())
                iModoEdicao = 1
                sEdicao("Inclusão")
            Case "EDITA"
                ' The record is reloaded from the database, replacing the values Grid1_Click
                ' copied from the grid. An empty or unknown code keeps browse mode.
                If Trim(txCodigo.Text) = "" Then Exit Sub
                With oTipo
                    .TipoQuestao = CShort(Val(txCodigo.Text))
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno <> 0 Then Exit Sub
                    fLoading = True
                    txDenominacao.Text = .Denominacao
                    ' TipoResposta 1 maps to combo item 1, Textual, and any other value maps to
                    ' item 0. fLoading keeps cbTipoResposta_Click from writing the column count
                    ' here.
                    cbTipoResposta.ListIndex = If(.TipoResposta = 1, 1, 0)
                    txNroColunas.Text = CStr(.NroColunas)
                    fLoading = False
                End With
                iModoEdicao = 2
                sEdicao("Edição")
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                ' A textual answer has one column; a choice needs at least one.
                If cbTipoResposta.ListIndex = 1 Then txNroColunas.Text = "1"
                ' The range is 1 to 99: "0" and "abc" are rejected, "12" passes. MaxLength 2 also
                ' limits what can be typed.
                If Not VBLibrary.VB6Methods.IsNumeric6(txNroColunas.Text) OrElse Val(txNroColunas.Text) < 1 OrElse Val(txNroColunas.Text) > 99 Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txNroColunas.SetFocus()
                    Exit Sub
                End If
                With oTipo
                    .TipoQuestao = CShort(Val(txCodigo.Text))
                    .Denominacao = Trim(txDenominacao.Text)
                    ' Combo item 1 saves TipoResposta 1, and item 0 saves 0.
                    .TipoResposta = CShort(If(cbTipoResposta.ListIndex = 1, 1, 0))
                    .NroColunas = CShort(Val(txNroColunas.Text))
                    .BuscaChave()
                    .Salva(iModoEdicao)
                    Select Case .Retorno
                        Case 0
                            ' Column titles registered for the type give its number of columns.
                            Dim n As Short = .TotalColunas()
                            ' For example, a type saved with 3 columns but 4 registered titles is
                            ' updated to 4. When n is 0, the typed value is kept.
                            If n > 0 AndAlso n <> .NroColunas Then .AtualizaNroColunas(.TipoQuestao, n)
                            ' Editing type 5, for example, logs
                            ' "EntrAdm/TiposQuestao/Edita/Código: 5".
                            CR77Lib.oAudit.CR_Registra("EntrAdm/TiposQuestao/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Código: " & txCodigo.Text)
                            sCancela()
                        Case 15, 45
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Crítica")
                    End Select
                End With
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If Trim(txCodigo.Text) = "" Then Exit Sub
                ' A type still used by a question stays.
                If CR77Lib.oModObj.CR_fNaoPodeExcluir("SELECT eqsCodQuestao FROM CRL_ENTRADM_QUESTAO WHERE eqsTipoQuestao=" & CShort(Val(txCodigo.Text)), "Tipo de Questão") Then Exit Sub
                ' Only a Yes answer to the confirmation goes on to the delete.
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Tipo de Questão") <> vbYes Then Exit Sub
                With oTipo
                    .TipoQuestao = CShort(Val(txCodigo.Text))
                    .Exclui()
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("EntrAdm/TiposQuestao/Exclui/Código: " & txCodigo.Text)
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
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Final
    End Sub

    Private Sub sLimpa()
        fLoading = True
        txCodigo.Text = ""
        txDenominacao.Text = ""
        ' Resetting to item 0 puts a new type back on columns.
        cbTipoResposta.ListIndex = 0
        txNroColunas.Text = ""
        fLoading = False
    End Sub

    Private Sub sEdicao(ByVal sTitulo As String)
        frEdicao.Enabled = True
        frEdicao.Caption = sTitulo
        Grid1.Enabled = False
        ' Focus goes to the description because the code cannot be typed.
        CRTBAR1.CR_SetBarra("2221100")
        txDenominacao.SetFocus()
    End Sub

    Private Sub sCancela()
        ' The fields are cleared, the mode returns to 0, and the grid is rebuilt from the
        ' database. Form_Load also uses this for the initial browse state.
        sLimpa()
        iModoEdicao = 0
        frEdicao.Enabled = False
        frEdicao.Caption = "<>"
        Grid1.Enabled = True
        CRTBAR1.CR_SetBarra("1222200")
        sMontaGrid()
    End Sub

    Private Sub sMontaGrid()
        Dim iLin As Integer = 1
        Grid1.Clear()
        Grid1.Rows = 2
        sCel(0, 0, "Tipo")
        sCel(0, 1, "Denominação")
        sCel(0, 2, "Resposta")
        sCel(0, 3, "Colunas")
        With oTipo
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' Rows stays one past the last record, leaving an empty row that Grid1_Click
                ' ignores.
                Grid1.Rows = iLin + 2
                sCel(iLin, 0, CStr(.TipoQuestao))
                sCel(iLin, 1, .Denominacao)
                ' Grid1_Click reads this label back, so "Textual" here must match the text it
                ' tests.
                sCel(iLin, 2, If(.TipoResposta = 1, "Textual", "Colunas"))
                sCel(iLin, 3, CStr(.NroColunas))
                iLin += 1
                .LeProximo()
            Loop
        End With
    End Sub

    Private Sub sCel(ByVal r As Integer, ByVal c As Integer, ByVal t As String)
        Grid1.Row = r
        Grid1.Col = c
        Grid1.Text = t
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        ' The privilege key must be set before any toolbar action checks it.
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioEntrTipQst

        ' The connection is set before sCancela, whose grid rebuild queries the database.
        CR77LibLogin.SetaConexao(oTipo.BD)
        oTipo.TipoBanco = CR77LibLogin.HSIS.BDClasse

        ' The order of these items makes index 0 columns and index 1 Textual. Every ListIndex
        ' mapping in this form relies on that order.
        cbTipoResposta.AddItem("Alternativas em colunas")
        cbTipoResposta.AddItem("Textual")
        Grid1.Cols = 4
        Grid1.set_ColWidth(0, 700)
        Grid1.set_ColWidth(1, 4200)
        Grid1.set_ColWidth(2, 1200)
        Grid1.set_ColWidth(3, 900)
        sCancela()
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' An active Save button means unsaved user changes. A Yes answer runs Save and cancels the
        ' unload, and a No answer closes without saving.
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
        fLoading = True
        ' The fields are filled from the grid cells rather than the database, under fLoading.
        ' EDITA reloads them from the database.
        txCodigo.Text = Grid1.Text
        Grid1.Col = 1
        txDenominacao.Text = Grid1.Text
        Grid1.Col = 2
        cbTipoResposta.ListIndex = If(Grid1.Text = "Textual", 1, 0)
        Grid1.Col = 3
        txNroColunas.Text = Grid1.Text
        fLoading = False
        Grid1.Col = 0
        ' Setting ColSel to the last column highlights the whole row.
        Grid1.ColSel = Grid1.Cols - 1
        CRTBAR1.CR_SetBarra("2112100")
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        ' A double-click acts as Edit only when the Edit button is enabled, which happens after a
        ' row has been clicked.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotEditar) Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEditar)
    End Sub

    Private Sub txCampo_Change() Handles txDenominacao.Change, txNroColunas.Change
        ' cbTipoResposta is not among the handled controls. Writes made under fLoading or outside
        ' an add or edit are ignored.
        If fLoading OrElse iModoEdicao = 0 Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

    Private Sub cbTipoResposta_Click() Handles cbTipoResposta.Click
        ' A textual answer has one column only.
        txNroColunas.Enabled = (cbTipoResposta.ListIndex <> 1)
        If cbTipoResposta.ListIndex = 1 AndAlso Not fLoading Then txNroColunas.Text = "1"
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodigo As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents cbTipoResposta As VBLibrary.VB6ComboBox
    Public WithEvents txNroColunas As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.txCodigo = New VBLibrary.VB6TextBox
        Me.txDenominacao = New VBLibrary.VB6TextBox
        Me.cbTipoResposta = New VBLibrary.VB6ComboBox
        Me.txNroColunas = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.SuspendLayout()
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Size = New System.Drawing.Size(520, 39)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.FixedCols = 0
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Location = New System.Drawing.Point(8, 46)
        Me.Grid1.Size = New System.Drawing.Size(504, 240)
        Me.Grid1.TabIndex = 0
        Me.Label1.Text = "Tipo"
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.txCodigo.Name = "txCodigo"
        Me.txCodigo.Enabled = False
        Me.txCodigo.Location = New System.Drawing.Point(104, 20)
        Me.txCodigo.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "Denominação"
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Size = New System.Drawing.Size(90, 16)
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Location = New System.Drawing.Point(104, 46)
        Me.txDenominacao.Size = New System.Drawing.Size(380, 20)
        Me.txDenominacao.TabIndex = 1
        Me.Label3.Text = "Tipo Resposta"
        Me.Label3.Location = New System.Drawing.Point(10, 74)
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.cbTipoResposta.Name = "cbTipoResposta"
        Me.cbTipoResposta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoResposta.Location = New System.Drawing.Point(104, 72)
        Me.cbTipoResposta.Size = New System.Drawing.Size(180, 21)
        Me.cbTipoResposta.TabIndex = 2
        Me.Label4.Text = "Nro Colunas"
        Me.Label4.Location = New System.Drawing.Point(300, 74)
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.txNroColunas.Name = "txNroColunas"
        Me.txNroColunas.MaxLength = 2
        Me.txNroColunas.Location = New System.Drawing.Point(384, 72)
        Me.txNroColunas.Size = New System.Drawing.Size(40, 20)
        Me.txNroColunas.TabIndex = 3
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(8, 292)
        Me.frEdicao.Size = New System.Drawing.Size(504, 104)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.txCodigo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.cbTipoResposta)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Controls.Add(Me.txNroColunas)
        Me.ClientSize = New System.Drawing.Size(520, 404)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77EntrAdmTpQuestao"
        Me.Text = "Tipos de Questões"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
