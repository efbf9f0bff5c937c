Option Strict Off
Option Explicit On
''' <summary>
''' Relatórios > Entrevista de Admissão > Tabulação dos Resultados: counts the answers given to
''' each question of an interview form in a period (optionally per branch or per branch and
''' lotação), writes them to this workstation's rows of CRL_ENTRADM_TABIMP and prints the report
''' "raetab" over them.
''' </summary>
Friend Class f77EntrAdmFichaTabulacao
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Created again in Form_Load before its preview settings are applied; sImprime sets the
    ''' selection, formulas and file name on each print.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Holds the answer filters (form, person type, break, branch, lotação) that sImprime sets and
    ''' that its queries in sTabula and CalcNroFichas read.
    ''' </summary>
    Dim oIndiv As New o77EntrAdmFichaIndiv
    ''' <summary>
    ''' Deletes and writes the work-table rows, keyed by the workstation number set on it.
    ''' </summary>
    Dim oTab As New o77EntrAdmTabulaImp
    ''' <summary>
    ''' Privilege indicator loaded in Form_Load and checked before printing.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>Running number of the rows written (etiNroOrdem).</summary>
    Dim iOrdem As Short

    ''' <summary>
    ''' Used as the report file name, on every row written and in the selection formula, so the rows
    ''' printed are exactly the ones this form writes.
    ''' </summary>
    Private Const COD_RELATORIO As String = "raetab"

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
    ''' Errors raised in sImprime land in Trata_Erro, and Trata_Final puts the pointer back from the
    ''' hourglass sImprime sets, including after its early exits.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                ' Without the print privilege the click does nothing.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImprimir, 0) Then Exit Sub
                sImprime()
        End Select
Trata_Final:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Final
    End Sub

    ''' <summary>
    ''' Checks the inputs, builds the list of breaks, clears this workstation's rows, tabulates each
    ''' break through sTabula and prints only when at least one row was written.
    ''' </summary>
    Private Sub sImprime()
        Dim sDtIni As String = Trim(txDataInicio.Text)
        Dim sDtFim As String = Trim(txDataFinal.Text)
        Dim iCandidato As Short = CShort(If(opCand.Checked, 1, 0))
        ' iQuebra is 0 for the whole company, 1 per branch and 2 per branch and lotação;
        ' iCandidato is 1 for candidates and 0 for employees.
        Dim iQuebra As Short = CShort(If(optFilial.Checked, 1, If(optLotacao.Checked, 2, 0)))
        Dim lFiliais As New List(Of Short)
        Dim lLotacoes As New List(Of String)
        Dim iTotFichas As Integer = 0

        ' Each date only has to parse as a date; on failure focus returns to that box.
        If Not VBLibrary.VB6Methods.IsDate6(sDtIni) Then
            CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
            txDataInicio.SetFocus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsDate6(sDtFim) Then
            CR77Lib.oErr.CR_Msg(22, vbInformation, "Crítica")
            txDataFinal.SetFocus()
            Exit Sub
        End If
        ' txCodFicha is disabled and filled only by the picklist, so empty means no form was
        ' chosen.
        If Trim(txCodFicha.Text) = "" Then
            CR77Lib.oErr.CR_Msg(24, vbCritical, "Crítica")
            cmdPlFicha.Focus()
            Exit Sub
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' The break mode is also kept in the shared A_CCrl state.
        A_CCrl.T_tabModoTabular = iQuebra
        With oIndiv
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodFicha = txCodFicha.Text
            .Candidato = iCandidato
            .IncluiDesligados = CShort(chkDesligados.Value)
            .SqlTpPess = " AND mteCandidato=" & iCandidato
            .TipoBusca = 0
            .GerEsp = 0
            .CodQuebra = iQuebra
        End With

        ' The breaks: the whole company, or each branch (and lotação) that has answers.
        If iQuebra = 0 Then
            ' A single break with branch 0 and an empty lotação stands for the whole company.
            lFiliais.Add(0)
            lLotacoes.Add("")
        Else
            ' ListaFil and ListaFilLot are comma lists paired by position, e.g. "1,3" and "A,B"
            ' give breaks (1,"") and (3,"") in mode 1, or (1,"A") and (3,"B") in mode 2; empty
            ' branch entries are skipped along with their lotação.
            oIndiv.BuscaFilialLotacao(sDtIni, sDtFim)
            Dim aFil() As String = Split(oIndiv.ListaFil, ",")
            Dim aLot() As String = Split(oIndiv.ListaFilLot, ",")
            For i As Integer = 0 To UBound(aFil)
                If aFil(i) <> "" Then
                    lFiliais.Add(CShort(Val(aFil(i))))
                    ' The bound check turns a lotação list shorter than the branch list into empty
                    ' lotações instead of an index error.
                    lLotacoes.Add(If(iQuebra = 2 AndAlso i <= UBound(aLot), aLot(i), ""))
                End If
            Next
        End If

        oTab.NroEstacao = CR77LibLogin.HSIS.NroEstacao
        ' Clears rows left from an earlier run at this workstation; a nonzero Retorno stops before
        ' anything is written.
        oTab.Exclui()
        If oTab.Retorno <> 0 Then Exit Sub
        ' iOrdem numbers rows 1, 2, 3… across all breaks of one run; sInclui advances it.
        iOrdem = 0
        For b As Integer = 0 To lFiliais.Count - 1
            oIndiv.CodQuebra = iQuebra
            oIndiv.NroFilialEsp = lFiliais(b)
            oIndiv.CodLotacaoEsp = lLotacoes(b)
            ' A negative count aborts the whole print, leaving rows of earlier breaks in the
            ' table; counts are summed for the NroFichas formula.
            Dim n As Short = oIndiv.CalcNroFichas(sDtIni, sDtFim)
            If n < 0 Then Exit Sub
            iTotFichas += n
            sTabula(sDtIni, sDtFim, iQuebra, lFiliais(b), lLotacoes(b))
        Next

        ' Zero means sInclui was never called, so a message replaces an empty report.
        If iOrdem = 0 Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            VBLibrary.VB6Methods.MsgBox6("Não há respostas desta ficha no período informado.", MsgBoxStyle.Information, "Tabulação")
            Exit Sub
        End If

        With Report1
            .LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
            ' Restricts the report to the rows of this workstation and report code.
            .SelectionFormula = "{CRL_ENTRADM_TABIMP.etiNroEstacao} = " & CR77LibLogin.HSIS.NroEstacao & " AND {CRL_ENTRADM_TABIMP.etiCodRelatorio} = '" & COD_RELATORIO & "'"
            .SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
            .SetFormula("CodFicha= '" & txCodFicha.Text & " - " & lblFicha.Caption & "'", 1)
            .SetFormula("Periodo= '" & sDtIni & " a " & sDtFim & "'", 2)
            .SetFormula("NroFichas= " & iTotFichas, 3)
            .ReportFileName = CR77Lib.CR_f76MontaNomeExterno(COD_RELATORIO, False, 0)
            ' On failure the report manager's error code and text are shown; on success the print
            ' is recorded in the audit with the form code.
            If Not .Action(1) Then
                CR77Lib.oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
            Else
                CR77Lib.oAudit.CR_Registra("Tabulação Entrevista de Admissão/Ficha: " & txCodFicha.Text)
            End If
        End With
    End Sub

    ''' <summary>
    ''' One break: the frequency of each answer column of each question (with its share of the
    ''' question's answers), then the text answers of the textual questions.
    ''' </summary>
    Private Sub sTabula(ByVal sDtIni As String, ByVal sDtFim As String, ByVal iQuebra As Short, ByVal iFilial As Short, ByVal sLotacao As String)
        ' n counts the rows loaded into A_CCrl.T_Tab; iNroQuestao numbers questions in the order
        ' they arrive, starting from no previous question.
        Dim n As Integer = 0
        Dim iNroQuestao As Short = 0
        Dim iUltQuestao As Short = -1

        ' Resets the shared array; each row then grows it by one with ReDim Preserve.
        ReDim A_CCrl.T_Tab(0)
        With oIndiv
            .BuscaDadosTabulacao(sDtIni, sDtFim)
            Do While .Retorno = 0
                ' The number advances only when the code differs from the previous row, so it
                ' relies on rows coming grouped by question: codes 7, 7, 9 get numbers 1, 1, 2.
                If .CodQuestao <> iUltQuestao Then
                    iNroQuestao += 1
                    iUltQuestao = .CodQuestao
                End If
                ReDim Preserve A_CCrl.T_Tab(n)
                A_CCrl.T_Tab(n).NroQuestao = iNroQuestao
                A_CCrl.T_Tab(n).CodQuestao = .CodQuestao
                A_CCrl.T_Tab(n).TipoResposta = .TipoResposta
                A_CCrl.T_Tab(n).NroColunaResp = .ColunaResposta
                ' TipoResposta 1 marks a textual question, which gets no column title; other rows
                ' get e.g. "Coluna 3".
                A_CCrl.T_Tab(n).TituloColuna = If(.TipoResposta = 1, "", "Coluna " & .ColunaResposta)
                A_CCrl.T_Tab(n).FreqResposta = .SomaRespostas
                n += 1
                .LeProximoTab()
            Loop
        End With
        If n = 0 Then Exit Sub

        ' Answers per question, and the share of each column.
        For i As Integer = 0 To n - 1
            Dim iTot As Short = 0
            For j As Integer = 0 To n - 1
                If A_CCrl.T_Tab(j).CodQuestao = A_CCrl.T_Tab(i).CodQuestao Then iTot += A_CCrl.T_Tab(j).FreqResposta
            Next
            A_CCrl.T_Tab(i).TotalRespostas = iTot
            ' A zero total gives 0 instead of a division by zero.
            A_CCrl.T_Tab(i).Percentual = If(iTot = 0, 0, CSng(Math.Round(A_CCrl.T_Tab(i).FreqResposta * 100.0 / iTot, 2)))
        Next

        For i As Integer = 0 To n - 1
            Dim t As TD_Tabulacao = A_CCrl.T_Tab(i)
            ' Non-textual rows are written as frequency rows with person 0; a textual question is
            ' handled only at its first row, so its texts are written once even when it has
            ' several rows.
            If t.TipoResposta <> 1 Then
                sInclui(t, 0, 0, iQuebra, iFilial, sLotacao)
            ElseIf i = 0 OrElse A_CCrl.T_Tab(i - 1).CodQuestao <> t.CodQuestao Then
                ' The texts given to a textual question, person by person.
                With oIndiv
                    ' TotalSet False with CodQuestao set makes BuscaRespTextuais return only this
                    ' question's texts in the period; each becomes a type 1 row with frequency 1
                    ' and the person's code.
                    .TotalSet = False
                    .CodQuestao = t.CodQuestao
                    .BuscaRespTextuais(sDtIni, sDtFim)
                    Do While .Retorno = 0
                        t.FreqResposta = 1
                        t.TextoResposta1 = .TextoResposta1
                        t.TextoResposta2 = .TextoResposta2
                        t.TextoResposta3 = .TextoResposta3
                        t.TextoResposta4 = .TextoResposta4
                        t.TextoResposta5 = .TextoResposta5
                        t.TextoResposta6 = .TextoResposta6
                        sInclui(t, 1, .CodPessoa, iQuebra, iFilial, sLotacao)
                        .LeProximaResp()
                    Loop
                End With
            End If
        Next
    End Sub

    ''' <summary>Writes one row of the work table; Tipo 0 = column frequency, 1 = text answer.</summary>
    Private Sub sInclui(ByVal t As TD_Tabulacao, ByVal iTipo As Short, ByVal lCodPessoa As Integer, ByVal iQuebra As Short, ByVal iFilial As Short, ByVal sLotacao As String)
        ' Incremented before the write, so the first row gets 1 and order follows write order.
        iOrdem += 1
        With oTab
            .NroEstacao = CR77LibLogin.HSIS.NroEstacao
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .CodRelatorio = COD_RELATORIO
            .TipoQuebraRelatorio = iQuebra
            ' The lotação flag is 1 only in branch-and-lotação mode.
            .TipoQuebraLotacao = CShort(If(iQuebra = 2, 1, 0))
            .NroFilial = iFilial
            .CodLotacao = sLotacao
            .Competencia = 0
            .CodPessoa = lCodPessoa
            .Tipo = iTipo
            .NroQuestao = t.NroQuestao
            .NroColunaResp = t.NroColunaResp
            .CodQuestao = t.CodQuestao
            ' Concatenating "" turns Nothing into an empty string.
            .TituloColuna = t.TituloColuna & ""
            .FreqResposta = t.FreqResposta
            .Percentual = t.Percentual
            .TotalRespostas = t.TotalRespostas
            ' Text fields are filled only on type 1 rows; frequency rows get empty texts.
            .TextoResposta1 = If(iTipo = 1, t.TextoResposta1 & "", "")
            .TextoResposta2 = If(iTipo = 1, t.TextoResposta2 & "", "")
            .TextoResposta3 = If(iTipo = 1, t.TextoResposta3 & "", "")
            .TextoResposta4 = If(iTipo = 1, t.TextoResposta4 & "", "")
            .TextoResposta5 = If(iTipo = 1, t.TextoResposta5 & "", "")
            .TextoResposta6 = If(iTipo = 1, t.TextoResposta6 & "", "")
            .NroOrdem = iOrdem
            .Inclui()
        End With
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")
        ' Privilege indicator for this report, used by the print check.
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioEntrTabRes

        ' oIndiv, oTab and the picklist share the login connection and database class.
        CR77LibLogin.SetaConexao(oIndiv.BD)
        oIndiv.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(oTab.BD)
        oTab.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(PL1.DBConexao)
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' The current month.
        txDataInicio.Text = VBLibrary.VB6Methods.Format6(DateSerial(Year(Today), Month(Today), 1), "dd/mm/yyyy")
        ' Day 0 of the next month is the last day of this month, so a 30-day month runs from 01 to
        ' 30; in December month 13 rolls into the next year.
        txDataFinal.Text = VBLibrary.VB6Methods.Format6(DateSerial(Year(Today), Month(Today) + 1, 0), "dd/mm/yyyy")
        lblFicha.Caption = ""
        ' Defaults: employees, whole company.
        opColab.Checked = True
        optEmpresa.Checked = True
    End Sub

    ''' <summary>
    ''' Opens the picklist over the form headers by code or name; the choice arrives in PL1_Change.
    ''' </summary>
    Private Sub cmdPlFicha_Click() Handles cmdPlFicha.Click
        PL1.Indice = 0
        PL1.Tipo = 0
        PL1.Titulo = "Fichas de Entrevista de Admissão"
        PL1.Campo1 = "efhCodFicha"
        PL1.Campo2 = "efhDenominacao"
        PL1.Sql = "CRL_ENTRADM_FICHAHDR"
        PL1.SqlOrdCod = "ORDER BY efhCodFicha ASC"
        PL1.SqlOrdAlfa = "ORDER BY efhDenominacao ASC"
        PL1.Ativa()
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' Status is true only when a form was chosen; Retorno1 is its code, Retorno2 its name.
        If Status Then
            txCodFicha.Text = PL1.Retorno1
            lblFicha.Caption = PL1.Retorno2
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors are shown and the pointer is reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents cmdPlFicha As VBLibrary.VB6CommandButton
    Public WithEvents lblFicha As VBLibrary.VB6Label
    Public WithEvents frPessoas As VBLibrary.VB6Frame
    Public WithEvents opColab As VBLibrary.VB6OptionButton
    Public WithEvents opCand As VBLibrary.VB6OptionButton
    Public WithEvents txDataInicio As VBLibrary.VB6TextBox
    Public WithEvents txDataFinal As VBLibrary.VB6TextBox
    Public WithEvents frQuebra As VBLibrary.VB6Frame
    Public WithEvents optEmpresa As VBLibrary.VB6OptionButton
    Public WithEvents optFilial As VBLibrary.VB6OptionButton
    Public WithEvents optLotacao As VBLibrary.VB6OptionButton
    Public WithEvents chkDesligados As VBLibrary.VB6CheckBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.PL1 = New CRPLst80.PL
        Me.txCodFicha = New VBLibrary.VB6TextBox
        Me.cmdPlFicha = New VBLibrary.VB6CommandButton
        Me.lblFicha = New VBLibrary.VB6Label
        Me.frPessoas = New VBLibrary.VB6Frame
        Me.opColab = New VBLibrary.VB6OptionButton
        Me.opCand = New VBLibrary.VB6OptionButton
        Me.txDataInicio = New VBLibrary.VB6TextBox
        Me.txDataFinal = New VBLibrary.VB6TextBox
        Me.frQuebra = New VBLibrary.VB6Frame
        Me.optEmpresa = New VBLibrary.VB6OptionButton
        Me.optFilial = New VBLibrary.VB6OptionButton
        Me.optLotacao = New VBLibrary.VB6OptionButton
        Me.chkDesligados = New VBLibrary.VB6CheckBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frPessoas.SuspendLayout()
        Me.frQuebra.SuspendLayout()
        Me.SuspendLayout()
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Size = New System.Drawing.Size(460, 39)
        Me.PL1.Name = "PL1"
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.Location = New System.Drawing.Point(430, 46)
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.Label1.Text = "Ficha"
        Me.Label1.Location = New System.Drawing.Point(10, 52)
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Enabled = False
        Me.txCodFicha.Location = New System.Drawing.Point(74, 50)
        Me.txCodFicha.Size = New System.Drawing.Size(70, 20)
        Me.cmdPlFicha.Name = "cmdPlFicha"
        Me.cmdPlFicha.Text = "..."
        Me.cmdPlFicha.Location = New System.Drawing.Point(148, 49)
        Me.cmdPlFicha.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlFicha.TabIndex = 0
        Me.lblFicha.Name = "lblFicha"
        Me.lblFicha.ForeColor = System.Drawing.Color.Blue
        Me.lblFicha.Location = New System.Drawing.Point(178, 52)
        Me.lblFicha.Size = New System.Drawing.Size(270, 16)
        Me.opColab.Name = "opColab"
        Me.opColab.Text = "Colaboradores (data de admissão)"
        Me.opColab.Location = New System.Drawing.Point(10, 18)
        Me.opColab.Size = New System.Drawing.Size(236, 18)
        Me.opCand.Name = "opCand"
        Me.opCand.Text = "Candidatos (data de registro)"
        Me.opCand.Location = New System.Drawing.Point(246, 18)
        Me.opCand.Size = New System.Drawing.Size(192, 18)
        Me.Label2.Text = "Período de"
        Me.Label2.Location = New System.Drawing.Point(10, 46)
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.txDataInicio.Name = "txDataInicio"
        Me.txDataInicio.MaxLength = 10
        Me.txDataInicio.Location = New System.Drawing.Point(74, 44)
        Me.txDataInicio.Size = New System.Drawing.Size(80, 20)
        Me.txDataInicio.TabIndex = 1
        Me.Label3.Text = "a"
        Me.Label3.Location = New System.Drawing.Point(160, 46)
        Me.Label3.Size = New System.Drawing.Size(14, 16)
        Me.txDataFinal.Name = "txDataFinal"
        Me.txDataFinal.MaxLength = 10
        Me.txDataFinal.Location = New System.Drawing.Point(178, 44)
        Me.txDataFinal.Size = New System.Drawing.Size(80, 20)
        Me.txDataFinal.TabIndex = 2
        Me.chkDesligados.Name = "chkDesligados"
        Me.chkDesligados.Text = "Inclui desligados"
        Me.chkDesligados.Location = New System.Drawing.Point(10, 72)
        Me.chkDesligados.Size = New System.Drawing.Size(160, 18)
        Me.frPessoas.Name = "frPessoas"
        Me.frPessoas.Text = "Pessoas"
        Me.frPessoas.Location = New System.Drawing.Point(8, 80)
        Me.frPessoas.Size = New System.Drawing.Size(444, 98)
        Me.frPessoas.Controls.Add(Me.opColab)
        Me.frPessoas.Controls.Add(Me.opCand)
        Me.frPessoas.Controls.Add(Me.Label2)
        Me.frPessoas.Controls.Add(Me.txDataInicio)
        Me.frPessoas.Controls.Add(Me.Label3)
        Me.frPessoas.Controls.Add(Me.txDataFinal)
        Me.frPessoas.Controls.Add(Me.chkDesligados)
        Me.optEmpresa.Name = "optEmpresa"
        Me.optEmpresa.Text = "Empresa"
        Me.optEmpresa.Location = New System.Drawing.Point(10, 18)
        Me.optEmpresa.Size = New System.Drawing.Size(100, 18)
        Me.optFilial.Name = "optFilial"
        Me.optFilial.Text = "Filial"
        Me.optFilial.Location = New System.Drawing.Point(120, 18)
        Me.optFilial.Size = New System.Drawing.Size(100, 18)
        Me.optLotacao.Name = "optLotacao"
        Me.optLotacao.Text = "Filial e Lotação"
        Me.optLotacao.Location = New System.Drawing.Point(230, 18)
        Me.optLotacao.Size = New System.Drawing.Size(140, 18)
        Me.frQuebra.Name = "frQuebra"
        Me.frQuebra.Text = "Quebra"
        Me.frQuebra.Location = New System.Drawing.Point(8, 184)
        Me.frQuebra.Size = New System.Drawing.Size(444, 44)
        Me.frQuebra.Controls.Add(Me.optEmpresa)
        Me.frQuebra.Controls.Add(Me.optFilial)
        Me.frQuebra.Controls.Add(Me.optLotacao)
        Me.ClientSize = New System.Drawing.Size(460, 236)
        Me.Controls.Add(Me.frQuebra)
        Me.Controls.Add(Me.frPessoas)
        Me.Controls.Add(Me.lblFicha)
        Me.Controls.Add(Me.cmdPlFicha)
        Me.Controls.Add(Me.txCodFicha)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77EntrAdmFichaTabulacao"
        Me.Text = "Tabulação dos Resultados da Entrevista de Admissão"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frPessoas.ResumeLayout(False)
        Me.frQuebra.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
