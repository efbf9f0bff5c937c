Option Strict Off
Option Explicit On
''' <summary>
''' Admission interview of one person (opened modally from the résumé, node "Entrevista de
''' Admissão", for A_CCrl.CV_colCodPessoa): the interview forms the person has answered, and the
''' answers to each question of a form (CRL_ENTRADM_INDIV). A question of a textual type is
''' answered with text, any other with one of its columns. A_CCrl.CV_colRetorno is True after
''' anything was saved or deleted.
''' </summary>
Friend Class f77EntrAdmFichaIndiv
    Inherits VBLibrary.VB6Form

    ''' <summary>1 while a new form is being answered, 2 while answers are edited, 0 otherwise.</summary>
    Dim iModoEdicao As Short
    ''' <summary>
    ''' Set while the code itself fills controls, so the Click and Change handlers that check it
    ''' (cbFicha_Click, sGuardaResposta) ignore the events raised by that filling.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>Index in A_CCrl.T_QST of the question being answered; -1 when none.</summary>
    Dim iAtual As Integer = -1
    ''' <summary>
    ''' Count of questions loaded in A_CCrl.T_QST. Loops use this count rather than the array
    ''' bounds, because the array is redimensioned to one slot even when no question is loaded.
    ''' </summary>
    Dim iNroQuestoes As Integer
    ''' <summary>
    ''' Form codes in the same order as the items of cbFicha, so cbFicha.ListIndex indexes this list
    ''' and IndexOf maps a code back to a combo position.
    ''' </summary>
    Dim sCodigos As New List(Of String)
    ''' <summary>
    ''' Reads, writes and deletes the person's answers; each of these objects gets its connection
    ''' and database type in Form_Load before any query.
    ''' </summary>
    Dim oIndiv As New o77EntrAdmFichaIndiv
    Dim oFicha As New o77EntrAdmFichaHeader
    Dim oDetalhe As New o77EntrAdmFichaDetalhe
    Dim oTipo As New o77EntrAdmTipoQuestao
    ''' <summary>
    ''' Copied from A_CCrl.CV_sPrivilegioUsuario on load and checked before every include, save and
    ''' delete.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    ''' <summary>Text answers are kept in six pieces of this size.</summary>
    Private Const TAM_TEXTO As Integer = 250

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

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Clearing comes before setting mode 1, so that choosing a form in cbFicha then
                ' assigns the next free sheet number through cbFicha_Click.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                sLimpa()
                iModoEdicao = 1
                cbFicha.Enabled = True
                Grid1.Enabled = False
                frResposta.Enabled = True
                CRTBAR1.CR_SetBarra("2222100")
                cbFicha.Focus()
            Case "EDITA"
                ' Editing needs a sheet picked in Grid1, which is what sets S_edlCodFicha.
                If A_CCrl.S_edlCodFicha = "" Then Exit Sub
                iModoEdicao = 2
                Grid1.Enabled = False
                frResposta.Enabled = True
                CRTBAR1.CR_SetBarra("2222100")
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                ' A sheet with no answered question at all is refused before anything is written.
                If Not fRespondida() Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    Exit Sub
                End If
                If fSalva() Then
                    ' The audit text reads iModoEdicao to tell include from edit, so it must run
                    ' before sCancela resets the mode to 0.
                    CR77Lib.oAudit.CR_Registra("Currículo/EntrevistaAdmissao/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Matr.: " & A_CCrl.CV_colNroMatric & "/Ficha: " & A_CCrl.S_edlCodFicha & "/Nro: " & txNroFicha.Text)
                    A_CCrl.CV_colRetorno = True
                    sCancela()
                End If
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If A_CCrl.S_edlCodFicha = "" Then Exit Sub
                If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Ficha de Entrevista") <> vbYes Then Exit Sub
                With oIndiv
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    .CodFicha = A_CCrl.S_edlCodFicha
                    ' Val of an empty number box gives 0.
                    .NroFicha = CShort(Val(txNroFicha.Text))
                    ' Mode 0: every answer of this form number.
                    .Exclui(0)
                    ' The return flag and the grid reload happen only when the delete reports
                    ' Retorno 0; otherwise the sheet stays shown.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Currículo/EntrevistaAdmissao/Exclui/Matr.: " & A_CCrl.CV_colNroMatric & "/Ficha: " & A_CCrl.S_edlCodFicha & "/Nro: " & txNroFicha.Text)
                        A_CCrl.CV_colRetorno = True
                        sCancela()
                    End If
                End With
            Case "CANCELA"
                sCancela()
        End Select

' Both the normal path and the error path end here so the mouse pointer is restored.
Trata_Final:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Final
    End Sub

    ''' <summary>True when at least one question has an answer.</summary>
    Private Function fRespondida() As Boolean
        ' Stops at the first answered question, so any single answer is enough.
        For i As Integer = 0 To iNroQuestoes - 1
            If fTemResposta(A_CCrl.T_QST(i)) Then Return True
        Next
        Return False
    End Function

    Private Function fTemResposta(ByVal q As TD_Questao) As Boolean
        ' Text answers count only when something other than spaces was typed; column answers count
        ' when above 0, since 0 is the "(sem resposta)" choice.
        If q.TipoResposta = 1 Then Return Trim(fJunta(q)) <> ""
        Return q.ColunaResposta > 0
    End Function

    ''' <summary>
    ''' Writes every answered question (insert or update) and deletes the answers of the questions
    ''' left blank.
    ''' </summary>
    Private Function fSalva() As Boolean
        ' Each question is written or deleted on its own. The first call that leaves Retorno
        ' non-zero ends the loop with False, so SALVA skips sCancela and the sheet stays open.
        For i As Integer = 0 To iNroQuestoes - 1
            Dim q As TD_Questao = A_CCrl.T_QST(i)
            With oIndiv
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .CodPessoa = A_CCrl.CV_colCodPessoa
                .Candidato = A_CCrl.CV_colCandidato
                .CodFicha = A_CCrl.S_edlCodFicha
                .NroFicha = CShort(Val(txNroFicha.Text))
                .CodQuestao = q.CodQuestao
                If fTemResposta(q) Then
                    ' Text questions store column 0 and column questions store empty texts;
                    ' appending "" turns a Nothing piece into an empty string.
                    .ColunaResposta = If(q.TipoResposta = 1, CShort(0), q.ColunaResposta)
                    .TextoResposta1 = If(q.TipoResposta = 1, q.TextoResposta1 & "", "")
                    .TextoResposta2 = If(q.TipoResposta = 1, q.TextoResposta2 & "", "")
                    .TextoResposta3 = If(q.TipoResposta = 1, q.TextoResposta3 & "", "")
                    .TextoResposta4 = If(q.TipoResposta = 1, q.TextoResposta4 & "", "")
                    .TextoResposta5 = If(q.TipoResposta = 1, q.TextoResposta5 & "", "")
                    .TextoResposta6 = If(q.TipoResposta = 1, q.TextoResposta6 & "", "")
                    .BuscaChave()
                    ' Mode -1 inserts a new answer or rewrites the stored one.
                    .Salva(-1)
                Else
                    ' A blank question has its stored answer removed with mode 1 and CodQuestao
                    ' set, whereas EXCLUI deletes the whole sheet with mode 0.
                    .Exclui(1)
                End If
                If .Retorno <> 0 Then Return False
            End With
        Next
        Return True
    End Function

    ''' <summary>Lists the forms this person has answered.</summary>
    Private Sub sMontaFichas()
        ' Row 0 holds the headers. Rows is kept at data rows plus two, leaving one empty row at
        ' the bottom; Grid1_Click skips that row because its code cell is empty. With two sheets,
        ' Rows ends at 4.
        Dim iLin As Integer = 1
        Grid1.Clear()
        Grid1.Rows = 2
        sCel(Grid1, 0, 0, "Ficha")
        sCel(Grid1, 0, 1, "Nro")
        sCel(Grid1, 0, 2, "Denominação")
        ' DISTINCT yields one row per form code and sheet number, collapsing that sheet's answers.
        ' The LEFT JOIN keeps sheets whose form has no header row, leaving the denomination column
        ' null.
        For Each r As Object() In CR77Lib.CR_fLeRegistros("SELECT DISTINCT einCodFicha, einNroFicha, efhDenominacao FROM CRL_ENTRADM_INDIV LEFT JOIN CRL_ENTRADM_FICHAHDR ON efhCodFicha = einCodFicha WHERE einCodEmpresa = ? AND einCodPessoa = ? ORDER BY einCodFicha, einNroFicha", CR77LibLogin.HSIS.CodEmpresa, A_CCrl.CV_colCodPessoa)
            Grid1.Rows = iLin + 2
            sCel(Grid1, iLin, 0, CR77Lib.CR_fTexto(r(0)))
            sCel(Grid1, iLin, 1, CR77Lib.CR_fTexto(r(1)))
            sCel(Grid1, iLin, 2, CR77Lib.CR_fTexto(r(2)))
            iLin += 1
        Next
    End Sub

    ''' <summary>
    ''' Lays the questions of the form out in A_CCrl.T_QST with the person's answers to form
    ''' number txNroFicha, and shows them.
    ''' </summary>
    Private Sub sCarregaQuestoes()
        iNroQuestoes = 0
        ' Resets the question list before loading; the count, not this single slot, tells that
        ' nothing is loaded yet.
        ReDim A_CCrl.T_QST(0)
        With oDetalhe
            .CodFicha = A_CCrl.S_edlCodFicha
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' Grows the array by one slot per question read, so the new question goes at index
                ' iNroQuestoes.
                ReDim Preserve A_CCrl.T_QST(iNroQuestoes)
                Dim q As New TD_Questao
                q.CodFicha = .CodFicha
                q.OrdemQuestao = .OrdemQuestao
                q.CodQuestao = .CodQuestao
                q.CodGrupo = .CodGrupo
                q.TipoQuestao = .TipoQuestao
                q.TipoResposta = .TipoResposta
                q.Texto = .texto
                q.Texto1 = .texto1
                If q.TipoResposta = 1 Then
                    q.NroColunas = 1
                Else
                    oTipo.TipoQuestao = q.TipoQuestao
                    oTipo.TotalSet = False
                    oTipo.MontaSet()
                    ' The column count is the larger of the two sources, and a question type that
                    ' is not found counts as 0. For example, a detail total of 3 and a type total
                    ' of 5 give 5 columns.
                    q.NroColunas = Math.Max(.TotalColunas(), If(oTipo.Retorno = 0, oTipo.NroColunas, CShort(0)))
                End If
                ' This inner With block temporarily takes over the leading dot; after End With,
                ' .LeProximo refers to oDetalhe again.
                With oIndiv
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    .CodFicha = q.CodFicha
                    .NroFicha = CShort(Val(txNroFicha.Text))
                    .CodQuestao = q.CodQuestao
                    .MontaSet()
                    ' With no stored answer, q keeps column 0 and empty texts, so the question
                    ' shows as unanswered.
                    If .Retorno = 0 Then
                        q.ColunaResposta = .ColunaResposta
                        q.TextoResposta1 = .TextoResposta1
                        q.TextoResposta2 = .TextoResposta2
                        q.TextoResposta3 = .TextoResposta3
                        q.TextoResposta4 = .TextoResposta4
                        q.TextoResposta5 = .TextoResposta5
                        q.TextoResposta6 = .TextoResposta6
                    End If
                End With
                A_CCrl.T_QST(iNroQuestoes) = q
                iNroQuestoes += 1
                .LeProximo()
            Loop
        End With

        ' Question index i is shown on grid row i + 1; Grid2_Click maps the row back by
        ' subtracting 1.
        Grid2.Clear()
        Grid2.Rows = 2
        sCel(Grid2, 0, 0, "Ordem")
        sCel(Grid2, 0, 1, "Questão")
        sCel(Grid2, 0, 2, "Texto")
        sCel(Grid2, 0, 3, "Resposta")
        For i As Integer = 0 To iNroQuestoes - 1
            Grid2.Rows = i + 3
            sCel(Grid2, i + 1, 0, CStr(A_CCrl.T_QST(i).OrdemQuestao))
            sCel(Grid2, i + 1, 1, CStr(A_CCrl.T_QST(i).CodQuestao))
            sCel(Grid2, i + 1, 2, A_CCrl.T_QST(i).Texto)
            sCel(Grid2, i + 1, 3, fTextoResposta(A_CCrl.T_QST(i)))
        Next
        ' No question is selected after loading, so the answer frame starts cleared.
        sMostraQuestao(-1)
    End Sub

    Private Function fTextoResposta(ByVal q As TD_Questao) As String
        ' Line breaks become spaces so the answer fits in a single grid cell.
        If q.TipoResposta = 1 Then Return Replace(fJunta(q), vbCrLf, " ")
        Return If(q.ColunaResposta > 0, CStr(q.ColunaResposta), "")
    End Function

    Private Function fJunta(ByVal q As TD_Questao) As String
        Return q.TextoResposta1 & q.TextoResposta2 & q.TextoResposta3 & q.TextoResposta4 & q.TextoResposta5 & q.TextoResposta6
    End Function

    ''' <summary>Shows question i (index in T_QST) in the answer frame; -1 clears it.</summary>
    Private Sub sMostraQuestao(ByVal i As Integer)
        ' Clearing cbColuna and txResposta raises Click and Change; fLoading stops sGuardaResposta
        ' from overwriting the stored answer with the emptied controls.
        fLoading = True
        iAtual = i
        cbColuna.Clear()
        txResposta.Text = ""
        If i < 0 Then
            lblTexto.Caption = ""
            cbColuna.Visible = True
            txResposta.Visible = False
        Else
            Dim q As TD_Questao = A_CCrl.T_QST(i)
            lblTexto.Caption = q.CodQuestao & " - " & q.Texto & If(q.Texto1 & "" <> "", " " & q.Texto1, "")
            cbColuna.Visible = (q.TipoResposta <> 1)
            txResposta.Visible = (q.TipoResposta = 1)
            If q.TipoResposta = 1 Then
                txResposta.Text = fJunta(q)
            Else
                ' Item 0 means no answer, so item c is column c and ListIndex equals the column
                ' number.
                cbColuna.AddItem("(sem resposta)")
                For c As Integer = 1 To q.NroColunas
                    cbColuna.AddItem(CStr(c))
                Next
                ' A stored column beyond the current column count falls back to item 0. For
                ' example, with 4 columns a stored 6 shows "(sem resposta)".
                cbColuna.ListIndex = If(q.ColunaResposta <= q.NroColunas, q.ColunaResposta, 0)
            End If
        End If
        fLoading = False
    End Sub

    ''' <summary>Copies the answer of the frame into T_QST and the grid.</summary>
    Private Sub sGuardaResposta()
        ' Nothing is stored while controls are being filled, when no question is shown, or outside
        ' include and edit modes.
        If fLoading OrElse iAtual < 0 OrElse iModoEdicao = 0 Then Exit Sub
        Dim q As TD_Questao = A_CCrl.T_QST(iAtual)
        If q.TipoResposta = 1 Then
            ' The text is cut into six pieces of TAM_TEXTO characters; the MaxLength of txResposta
            ' (6 × TAM_TEXTO) keeps it within what these pieces can hold.
            Dim s As String = txResposta.Text
            q.TextoResposta1 = fParte(s, 0)
            q.TextoResposta2 = fParte(s, 1)
            q.TextoResposta3 = fParte(s, 2)
            q.TextoResposta4 = fParte(s, 3)
            q.TextoResposta5 = fParte(s, 4)
            q.TextoResposta6 = fParte(s, 5)
        Else
            ' A ListIndex of -1, meaning nothing is selected, is stored as 0, the same as no
            ' answer.
            q.ColunaResposta = CShort(Math.Max(cbColuna.ListIndex, 0))
        End If
        A_CCrl.T_QST(iAtual) = q
        sCel(Grid2, iAtual + 1, 3, fTextoResposta(q))
        ' An active Salva button is what Form_QueryUnload checks before asking whether to save.
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

    Private Function fParte(ByVal s As String, ByVal n As Integer) As String
        ' With a 600-character answer: piece 0 holds characters 1 to 250, piece 1 holds 251 to
        ' 500, piece 2 holds 501 to 600, and pieces 3 to 5 are empty because 600 ≤ 750.
        If s.Length <= n * TAM_TEXTO Then Return ""
        Return Mid(s, n * TAM_TEXTO + 1, TAM_TEXTO)
    End Function

    Private Sub sLimpa()
        ' Setting ListIndex to -1 raises cbFicha_Click, which exits while fLoading is set.
        fLoading = True
        A_CCrl.S_edlCodFicha = ""
        A_CCrl.S_edlDenomFicha = ""
        cbFicha.ListIndex = -1
        txNroFicha.Text = ""
        fLoading = False
        ' Zeroing the count also makes Grid2_Click reject every row until questions are loaded
        ' again.
        iNroQuestoes = 0
        Grid2.Clear()
        Grid2.Rows = 2
        sMostraQuestao(-1)
    End Sub

    Private Sub sCancela()
        ' Returns to browsing. Reloading Grid1 makes saved or deleted sheets appear at once.
        sLimpa()
        iModoEdicao = 0
        cbFicha.Enabled = False
        frResposta.Enabled = False
        Grid1.Enabled = True
        CRTBAR1.CR_SetBarra("1222200")
        sMontaFichas()
    End Sub

    Private Sub sCel(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal t As String)
        ' Moving Row and Col is how a flex grid cell is addressed, so the grid's current cell is
        ' left at (r, c) afterwards.
        g.Row = r
        g.Col = c
        g.Text = t
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioUsuario
        ' Starts as False, so the caller learns only of changes made during this opening.
        A_CCrl.CV_colRetorno = False

        ' Every data object needs its connection before the first MontaSet below.
        CR77LibLogin.SetaConexao(oIndiv.BD)
        oIndiv.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(oFicha.BD)
        oFicha.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(oDetalhe.BD)
        oDetalhe.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(oTipo.BD)
        oTipo.TipoBanco = CR77LibLogin.HSIS.BDClasse

        lblPessoa.Caption = A_CCrl.CV_colNroMatric & " - " & A_CCrl.CV_colNomePessoa

        ' Every interview form, for a new answer sheet.
        With oFicha
            ' Each form is added to cbFicha and sCodigos in the same step, keeping their indexes
            ' aligned.
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet()
            Do While .Retorno = 0
                cbFicha.AddItem(.CodFicha & " - " & .Denominacao)
                sCodigos.Add(.CodFicha)
                .LeProximo()
            Loop
        End With

        Grid1.Cols = 3
        Grid1.set_ColWidth(0, 1200)
        Grid1.set_ColWidth(1, 600)
        Grid1.set_ColWidth(2, 6000)
        Grid2.Cols = 4
        Grid2.set_ColWidth(0, 700)
        Grid2.set_ColWidth(1, 800)
        Grid2.set_ColWidth(2, 4600)
        Grid2.set_ColWidth(3, 1700)
        ' The form opens in browse mode, with the person's sheets listed.
        sCancela()
        ' Opened through Incluir of the résumé: a new answer sheet is started at once.
        If A_CCrl.CV_colOperacao = 1 Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotIncluir)
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Salva is active only while an unsaved answer exists. Answering Yes clicks Salva and
        ' cancels the close; answering No closes without saving.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotSalva) Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva)
                Cancel = True
            End If
        End If
    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        ' Cells are read by moving Col: code first, then denomination, then number. The number
        ' must be in txNroFicha before sCarregaQuestoes, which reads it.
        Grid1.Col = 0
        ' Skips the header row and the empty trailing row.
        If Grid1.Row < 1 OrElse Grid1.Text = "" Then Exit Sub
        ' fLoading keeps the cbFicha selection below from running cbFicha_Click.
        fLoading = True
        A_CCrl.S_edlCodFicha = Grid1.Text
        ' A code missing from the combo list gives -1, which leaves the combo unselected.
        cbFicha.ListIndex = sCodigos.IndexOf(Grid1.Text)
        Grid1.Col = 2
        A_CCrl.S_edlDenomFicha = Grid1.Text
        Grid1.Col = 1
        txNroFicha.Text = Grid1.Text
        fLoading = False
        Grid1.Col = 0
        ' Highlights the whole row of the picked sheet.
        Grid1.ColSel = Grid1.Cols - 1
        sCarregaQuestoes()
        CRTBAR1.CR_SetBarra("2112100")
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotEditar) Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEditar)
    End Sub

    Private Sub Grid2_Click() Handles Grid2.Click
        ' Skips the header row and the empty row after the last question.
        If Grid2.Row < 1 OrElse Grid2.Row > iNroQuestoes Then Exit Sub
        Grid2.Col = 0
        Grid2.ColSel = Grid2.Cols - 1
        sMostraQuestao(Grid2.Row - 1)
    End Sub

    ''' <summary>A new answer sheet of the chosen form gets the next free number for the person.</summary>
    Private Sub cbFicha_Click() Handles cbFicha.Click
        ' Runs only in include mode, for a real user choice.
        If fLoading OrElse iModoEdicao <> 1 OrElse cbFicha.ListIndex < 0 Then Exit Sub
        A_CCrl.S_edlCodFicha = sCodigos(cbFicha.ListIndex)
        ' Skips the code and the three characters " - ". With code "AB" and item "AB - Geral", Mid
        ' starts at 6 and yields "Geral".
        A_CCrl.S_edlDenomFicha = Mid(cbFicha.Text, Len(A_CCrl.S_edlCodFicha) + 4)
        Dim iNro As Integer = 0
        ' MAX is null when the person has no sheet of this form, which gives number 1. Existing
        ' sheets 1 and 3 give 4.
        For Each r As Object() In CR77Lib.CR_fLeRegistros("SELECT MAX(einNroFicha) FROM CRL_ENTRADM_INDIV WHERE einCodEmpresa = ? AND einCodPessoa = ? AND einCodFicha = ?", CR77LibLogin.HSIS.CodEmpresa, A_CCrl.CV_colCodPessoa, A_CCrl.S_edlCodFicha)
            If Not IsDBNull(r(0)) Then iNro = CInt(r(0))
        Next
        txNroFicha.Text = CStr(iNro + 1)
        ' Under a fresh number no answers are stored yet, so every question loads unanswered.
        sCarregaQuestoes()
    End Sub

    Private Sub cbColuna_Click() Handles cbColuna.Click
        ' Every choice in the combo is stored at once into T_QST and the grid.
        sGuardaResposta()
    End Sub

    Private Sub txResposta_Change() Handles txResposta.Change
        ' Each keystroke re-splits the whole text into its six pieces.
        sGuardaResposta()
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblPessoa As VBLibrary.VB6Label
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents cbFicha As VBLibrary.VB6ComboBox
    Public WithEvents txNroFicha As VBLibrary.VB6TextBox
    Public WithEvents Grid2 As VBLibrary.VB6MSFlexGrid
    Public WithEvents frResposta As VBLibrary.VB6Frame
    Public WithEvents lblTexto As VBLibrary.VB6Label
    Public WithEvents cbColuna As VBLibrary.VB6ComboBox
    ''' <summary>
    ''' Multiline answer box for text questions; it shares its position with cbColuna, and
    ''' sMostraQuestao shows only one of the two.
    ''' </summary>
    Public WithEvents txResposta As VBLibrary.VB6TextBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblPessoa = New VBLibrary.VB6Label
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.cbFicha = New VBLibrary.VB6ComboBox
        Me.txNroFicha = New VBLibrary.VB6TextBox
        Me.Grid2 = New VBLibrary.VB6MSFlexGrid
        Me.frResposta = New VBLibrary.VB6Frame
        Me.lblTexto = New VBLibrary.VB6Label
        Me.cbColuna = New VBLibrary.VB6ComboBox
        Me.txResposta = New VBLibrary.VB6TextBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frResposta.SuspendLayout()
        Me.SuspendLayout()
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Size = New System.Drawing.Size(600, 39)
        Me.lblPessoa.Name = "lblPessoa"
        Me.lblPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPessoa.Location = New System.Drawing.Point(8, 46)
        Me.lblPessoa.Size = New System.Drawing.Size(584, 16)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.FixedCols = 0
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Location = New System.Drawing.Point(8, 66)
        Me.Grid1.Size = New System.Drawing.Size(584, 100)
        Me.Grid1.TabIndex = 0
        Me.Label1.Text = "Ficha"
        Me.Label1.Location = New System.Drawing.Point(8, 175)
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.cbFicha.Name = "cbFicha"
        Me.cbFicha.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFicha.Enabled = False
        Me.cbFicha.Location = New System.Drawing.Point(50, 172)
        Me.cbFicha.Size = New System.Drawing.Size(400, 21)
        Me.cbFicha.TabIndex = 1
        Me.Label2.Text = "Nro"
        Me.Label2.Location = New System.Drawing.Point(466, 175)
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.txNroFicha.Name = "txNroFicha"
        Me.txNroFicha.Enabled = False
        Me.txNroFicha.Location = New System.Drawing.Point(500, 172)
        Me.txNroFicha.Size = New System.Drawing.Size(50, 20)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.FixedCols = 0
        Me.Grid2.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid2.Location = New System.Drawing.Point(8, 200)
        Me.Grid2.Size = New System.Drawing.Size(584, 180)
        Me.Grid2.TabIndex = 2
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Location = New System.Drawing.Point(8, 18)
        Me.lblTexto.Size = New System.Drawing.Size(568, 30)
        Me.cbColuna.Name = "cbColuna"
        Me.cbColuna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColuna.Location = New System.Drawing.Point(8, 52)
        Me.cbColuna.Size = New System.Drawing.Size(140, 21)
        Me.cbColuna.TabIndex = 3
        Me.txResposta.Name = "txResposta"
        Me.txResposta.Multiline = True
        Me.txResposta.MaxLength = 6 * TAM_TEXTO
        Me.txResposta.Location = New System.Drawing.Point(8, 52)
        Me.txResposta.Size = New System.Drawing.Size(568, 60)
        Me.txResposta.TabIndex = 4
        Me.txResposta.Visible = False
        Me.frResposta.Name = "frResposta"
        Me.frResposta.Text = "Resposta"
        Me.frResposta.Enabled = False
        Me.frResposta.Location = New System.Drawing.Point(8, 386)
        Me.frResposta.Size = New System.Drawing.Size(584, 120)
        Me.frResposta.Controls.Add(Me.lblTexto)
        Me.frResposta.Controls.Add(Me.cbColuna)
        Me.frResposta.Controls.Add(Me.txResposta)
        Me.ClientSize = New System.Drawing.Size(600, 514)
        Me.Controls.Add(Me.frResposta)
        Me.Controls.Add(Me.Grid2)
        Me.Controls.Add(Me.txNroFicha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbFicha)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.lblPessoa)
        Me.Controls.Add(Me.CRTBAR1)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedDouble
        Me.MaxButton = False
        Me.MinButton = False
        Me.Name = "f77EntrAdmFichaIndiv"
        Me.Text = "Entrevista de Admissão"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frResposta.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
