' Shows and maintains one person's curriculum. A person is chosen through the CRMATR1 selector;
' sCarregaCurriculo then fills the tvCV tree with a header node per segment and one child node per
' record read from the segment data objects. The second tab lists the person's profile factors in
' grFat. Clicking a tree node or grid row stores the current segment and record keys in shared
' variables (CV_colOpcCurr, CV_colNroSeq, the CV_colCod* training codes and I_PERFIL), and
' CRTBAR1_Clicado reads them to open the matching modal form or call one of the fExclui functions.
' Each data object gets its connection in Form_Load, and CRMATR1_Resposta sets CV_colCodPessoa,
' before any load or delete runs.
Option Strict Off
Option Explicit On
Imports VBLibrary
Friend Class f77CurriculoNovo
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' One data object per curriculum segment. Each one is wired to the login connection in
	''' Form_Load and then reused both for listing (CodPessoa, MontaSet, then LeProximo while
	''' Retorno is 0) and for deleting (key fields, then Exclui).
	''' </summary>
	Dim oCurso As New o76CVCurso
	Dim oEscolar As New o76CVFormacao
	Dim oExper As New o76CVExperiencia
	Dim oHistProf As New o76CVHistProfissional
	Dim oDivulg As New o76CVDivulgacoes
	Dim oIdiomas As New o76CVIdiomas
	''' <summary>
	''' This object and oOrgaoClasse are only listed when CustomID equals "CST0003"; the other sites
	''' never reach them in sCarregaCurriculo.
	''' </summary>
	Dim oIdiomasExt As New o77CVIdiomasExt
	Dim oOrgaoClasse As New o77CVOrgaoClasse
	Dim oRefer As New o76CVReferencia
	Dim oAreaInt As New o76CVInteresse
	''' <summary>
	''' Feeds the grFat grid on the second tab and is also the object fExcluiFator deletes through,
	''' keyed by group, factor and grade rather than by a sequence number.
	''' </summary>
	Dim oPerfil As New o76CVPerfil
	''' <summary>
	''' Training records are keyed by event, course and company, which is why their tree nodes carry
	''' a composite Tag instead of a sequence number.
	''' </summary>
	Dim oTrein As New o76CVTreinamentos
	Dim oConhEsp As New o76CVConhecEsp
    Dim oOutrExp As New o76CVOutrExp
    Dim lfCancela As Short

    Dim lfLoading As Boolean
    ''' <summary>
    ''' Set by sMostraTelaPerfil to the grid row just past the last loaded factor, or left at 0 when
    ''' the person has no factors.
    ''' </summary>
    Dim UltFat As Short
    ''' <summary>
    ''' Holds the query text that fBuscaOrigHab builds step by step before running it.
    ''' </summary>
    Dim Sql As String = ""
    ''' <summary>
    ''' Read only in grFat_Click, and only when CustomID equals "CST0049", to show the registration
    ''' note for the selected factor.
    ''' </summary>
    Dim oPerfilHist As New o76CVPerfilHist
	
    Private Sub Form_Load() Handles MyBase.Load
        '    # Preparação padrão do Form
        CR77Lib.setaHelpContextID(Me)
        ' Base position for the form; the privilege branch below moves it further right for
        ' modules 4 and 5.
        Me.Top = 0
        Me.Left = 45

		'    # Conexão */
		CR77LibLogin.SetaConexao(oEscolar.BDConexao)
		oEscolar.BDClasse = CR77LibLogin.HSIS.BDClasse

		CR77LibLogin.SetaConexao(oCurso.BDConexao)
		oCurso.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oExper.BDConexao)
		oExper.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oRefer.BDConexao)
		oRefer.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oAreaInt.BDConexao)
		oAreaInt.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oPerfil.BDConexao)
		oPerfil.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oTrein.BDConexao)
		oTrein.BDClasse = CR77LibLogin.HSIS.BDClasse
		
        CR77LibLogin.SetaConexao(oPerfilHist.BDConexao)
        oPerfilHist.BDClasse = CR77LibLogin.HSIS.BDClasse

        CR77LibLogin.SetaConexao(oConhEsp.BDConexao)
		oConhEsp.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oOutrExp.BDConexao)
		oOutrExp.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oHistProf.BDConexao)
		oHistProf.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oDivulg.BDConexao)
		oDivulg.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oIdiomas.BDConexao)
		oIdiomas.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oIdiomasExt.BDConexao)
		oIdiomasExt.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		CR77LibLogin.SetaConexao(oOrgaoClasse.BDConexao)
		oOrgaoClasse.BDClasse = CR77LibLogin.HSIS.BDClasse
		
		' Toolbar setup; the CR_SetBarra string is the same one CRMATR1_Resposta restores when a
		' selection is cancelled.
		CRTBAR1.CR_MostraTitulo((CR77LibLogin.HSIS.MostraTituloTBar))
		CRTBAR1.CR_SetBarra(("2220202"))
		
		' Starts with no segment and no matriculation selected, so toolbar actions have nothing to
		' act on until a person is chosen.
		CV_colOpcCurr = crEnumCVSegmento.cr9Unselected
		CV_colNroMatric = -1
		' Privilege strings are fetched only for modules 4 and 5; in other modules
		' CV_sPrivilegioUsuario and CV_sPrivilegioImpCurriculo keep whatever values they already
		' hold, and those values are what CRTBAR1_Clicado checks.
		If CR77LibLogin.HSIS.NroModulo = 4 Or CR77LibLogin.HSIS.NroModulo = 5 Then
			CV_sPrivilegioUsuario = CR77Lib.CR_f76BuscaPrivilegios(crEnumNroModulo.CR10Curriculos, "M10.02.000.000", crEnumTpPrivilegio.CR1Opcao)
            CV_sPrivilegioImpCurriculo = CR77Lib.CR_f76BuscaPrivilegios(crEnumNroModulo.CR10Curriculos, "M10.03.000.000", crEnumTpPrivilegio.CR1Opcao)
			Me.Top = 0
			Me.Left = 4000
        End If
		
        ' Both column checks run before the person selector starts, so a database missing either
        ' column shows the message and never reaches CR_fStartMATRIC.
        If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("CRL_FORMACAO_ESCOLAR", "SitValidade") Then
            VB6Methods.MsgBox6("Execute o serviço de atualização 643!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("CRL_FORMACAO_ESCOLAR", "DtValidada") Then
            VB6Methods.MsgBox6("Execute o serviço de atualização 722!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        ' Configures the shared matriculation selector before it starts; the candidate flag comes
        ' from CV_colCandidato and also decides the title caption below.
        With CRLibMatric.MATRIC
            .Candidato = CV_colCandidato
            .Cadastro = 0
            .PermiteSelecao = True
            .Pessoa = 0
            .Situacao = 0
            .TituloQuadro = ""
        End With

        ' When the selector cannot start, the form unloads itself at once.
        If CRLibMatric.CR_fStartMATRIC(CRMATR1) Then
            If CV_colCandidato = 0 Then
                lblTitulo.Caption = ("Currículo (COLABORADOR)")
            Else
                lblTitulo.Caption = ("Currículo (CANDIDATO)")
            End If

            ' Sizes the grid to its height at 285 twips per row, so a 2850-twip grid gets 10 rows;
            ' sMostraTelaPerfil later resizes it with a different divisor.
            With grFat
                .Rows = grFat.Height / 285
                .Cols = 5

                ' The five column widths total 9650 twips and match the five header texts set on
                ' row 0 below.
                .ColWidth(0) = 1000
                .ColWidth(1) = 2050
                .ColWidth(2) = 900
                .ColWidth(3) = 3900
                .ColWidth(4) = 800

                .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
                .FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                ' Row 0 is the fixed header row; sMostraTelaPerfil writes data starting at row 1.
                .Row = 0

                .Col = 0 : .Text = ("#")
                .Col = 1 : .Text = ("Competência")
                .Col = 2 : .Text = ("Cód.")
                .Col = 3 : .Text = ("Nome Fator")
                .Col = 4 : .Text = ("Grau")

            End With
            ' Tabs stay disabled until CRMATR1_Resposta receives a confirmed person.
            SSTab1.Enabled = False
            lblRegistro.Caption = ("")
            ' For any CustomID other than "CST0049" the note, registration label and scheduling
            ' button are hidden, and the tree is stretched to 6075 twips to take their space.
            If CR77LibLogin.HSIS.CustomID <> "CST0049" Then
                lblObservacao.Visible = False
                txObservacao.Visible = False
                lblRegistro.Visible = False
                cmdAgendamento.Visible = False
                tvCV.Height = 6075
            End If
        Else
            VB6Methods.Unload6(Me)
        End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '    # Preparação padrão do Form
        On Error Resume Next
        ' With Resume Next, a failure in any of these resets does not stop the remaining menu and
        ' toolbar items from being re-enabled.
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        ' Clears the shared matriculation and the open-curriculum flag so the main window's person
        ' menu items and PESSOA button become usable again.
        CV_colNroMatric = -1
        CR77Lib.I_CurriculoAberto = False
        MDICurriculo.mnuCurOpc(0).Enabled = True
        MDICurriculo.mnuCurOpc(2).Enabled = True
        MDICurriculo.Toolbar.Buttons.Item("PESSOA").Enabled = True

    End Sub
	
	''' <summary>
	''' Rebuilds the whole tree for CV_colCodPessoa from scratch; callers run it after any
	''' successful edit, insert or delete instead of patching single nodes.
	''' </summary>
	Private Sub sCarregaCurriculo()
        '    # Trata erros da rotina */
        On Error GoTo L1

        Dim Node As VB6Node
        Dim Ret As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
        ' Returns to the tree tab so the rebuilt tree is what the user sees.
        SSTab1.Tab = 0
		
		' Clearing first is required: node keys must be unique, and re-adding "FE3" while the old
		' one exists would raise an error.
		With tvCV
            .Nodes.Clear()
            .Style = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .Indentation = 2
            .ImageList = CR77LibView.FMDI.ImageList1
            .LabelEdit = MSComctlLib.LabelEditConstants.tvwManual
			' Nodes.Add takes relative, relationship, key and text; the root has no relative, and
			' every later node uses relationship 4 (tvwChild) to hang under its parent key.
			' Headers use image 7 and records image 8.
			Node = .Nodes.Add(Nothing, 2, "Root", "Currículo", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			' Header keys are two letters; tvCV_NodeClick matches the first two letters of a key
			' and checks whether the parent is "Root" to tell a header from a record.
			Node = .Nodes.Add("Root", 4, "FE", "Formação Escolar", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "CT", "Cursos", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "EX", "Experiências", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "RE", "Referências", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "AI", "Áreas de Interesse", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "TR", "Treinamentos", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "OE", "Outras Experiências", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "CE", "Conhecimentos Específicos", 0, 0)
			Node.Image = 7
			Node.Expanded = True
			Node = .Nodes.Add("Root", 4, "EA", "Entrevista de Admissão", 0, 0)
			Node.Image = 7
			Node.Expanded = True
            ' The HP, DI and ID headers appear only when CustomID is not "CST0003" and the history
            ' table check passes; IK and OC appear only for "CST0003"; otherwise none of these
            ' five. The same condition is repeated further down so records are added only under
            ' headers that exist.
            If Not CR77LibLogin.HSIS.CustomID = "CST0003" And CR77Lib.oModObj.CR_f77ExisteColunaTabela("CST_CRL_HIST_PROFISSIONAL", "*") Then
                Node = .Nodes.Add("Root", 4, "HP", "Histórico Profissional", 0, 0)
                Node.Image = 7
                Node.Expanded = True
                Node = .Nodes.Add("Root", 4, "DI", "Divulgações e Palestras", 0, 0)
                Node.Image = 7
                Node.Expanded = True
                Node = .Nodes.Add("Root", 4, "ID", "Idiomas", 0, 0)
                Node.Image = 7
                Node.Expanded = True
            Else
                If CR77LibLogin.HSIS.CustomID = "CST0003" Then
                    Node = .Nodes.Add("Root", 4, "IK", "Idiomas", 0, 0)
                    Node.Image = 7
                    Node.Expanded = True
                    Node = .Nodes.Add("Root", 4, "OC", "Órgãos de Classe", 0, 0)
                    Node.Image = 7
                    Node.Expanded = True
                End If
            End If
		End With
		
		' Each segment follows the same loop: set CodPessoa, TotalSet, MontaSet, then add a node
		' and call LeProximo until Retorno is no longer 0.
		With oEscolar
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
				' For sequence 3 the key is "FE3", the text "3 - " plus the course name, and the
				' Tag 3, which tvCV_NodeClick turns into CV_colNroSeq. Two records with the same
				' sequence would collide on the key and end the load through L1.
				Node = tvCV.Nodes.Add("FE", 4, "FE" & .NroSequencial, .NroSequencial & " - " & .NomeCurso, 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                ' DoEvents lets the window repaint between records, so other events can run while
                ' the tree is still being built.
                VB6Methods.DoEvents6()
            Loop 
		End With
		
		With oCurso
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
                ' Course nodes also show the start date, so two courses with the same name can be
                ' told apart.
                Node = tvCV.Nodes.Add("CT", 4, "CT" & .NroSequencial, .NroSequencial & " - " & .Denominacao & " - " & .DataInicio, 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With
		
		With oExper
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
                ' Experiences whose Status is 0 get the pending-approval suffix in their label;
                ' the key and Tag still use only the sequence number.
                Node = tvCV.Nodes.Add("EX", 4, "EX" & .NroSequencial, .NroSequencial & " - " & .NomeCargo & If(.Status = 0, " (Origem Portal: Pendente Aprovação)", ""), 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With
		
		With oRefer
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
                Node = tvCV.Nodes.Add("RE", 4, "RE" & .NroSequencial, .NroSequencial & "-" & .NomeReferencia, 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With
		
		With oAreaInt
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
                ' The cargo name is looked up once per record through CR_f76GetNomeCargo, using
                ' the company in CR77Lib.P_EmpCargo.
                Node = tvCV.Nodes.Add("AI", 4, "AI" & .NroSequencial, .NroSequencial & " - " & .Denominacao & " (" & CR77Lib.oModObj.CR_f76GetNomeCargo(CR77Lib.P_EmpCargo, .CodCargo) & ")", 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With
		
		With oTrein
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
				' The key joins event, course and company with separators. The Tag keeps all three codes
				' with "@" and "%" separators so that tvCV_NodeClick can split them.
				Node = tvCV.Nodes.Add("TR", 4, "TR" & .CodEvento & "@" & .CodCurso & "%" & .CodEmpresa, .CodCurso & " - " & .TituloCurso, 0, 0)
				' For example, event 10, course 7 and company 2 give the key "TR10@7%2" and the
				' Tag "10@7%2". Codes containing "@" or "%" would make the split in tvCV_NodeClick
				' land in the wrong place.
				Node.Tag = .CodEvento & "@" & .CodCurso & "%" & .CodEmpresa
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With
		
		With oOutrExp
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
                Node = tvCV.Nodes.Add("OE", 4, "OE" & .NroSequencial, .NroSequencial & " - " & .Denominacao, 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With

		With oConhEsp
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			Do While .Retorno = 0
                Node = tvCV.Nodes.Add("CE", 4, "CE" & .NroSequencial, .NroSequencial & " - " & .Denominacao, 0, 0)
				Node.Tag = .NroSequencial
				Node.Image = 8
				Node.Expanded = True
				.LeProximo()
                VB6Methods.DoEvents6()
            Loop 
		End With

        ' The person's filled interview forms, one node per form code and number; the Tag is the number.
        For Each r As Object() In CR77Lib.CR_fLeRegistros("SELECT DISTINCT einCodFicha, einNroFicha, efhDenominacao FROM CRL_ENTRADM_INDIV LEFT JOIN CRL_ENTRADM_FICHAHDR ON efhCodFicha = einCodFicha WHERE einCodEmpresa = ? AND einCodPessoa = ? ORDER BY einCodFicha, einNroFicha", CR77LibLogin.HSIS.CodEmpresa, CV_colCodPessoa)
            ' For form code 5 and number 2 the key is "EA5/2" and the Tag is 2. The form code is
            ' not kept in the Tag, so CV_colNroSeq receives only the form number.
            Node = tvCV.Nodes.Add("EA", 4, "EA" & r(0) & "/" & r(1), r(0) & "/" & r(1) & " - " & CR77Lib.CR_fTexto(r(2)), 0, 0)
            Node.Tag = r(1)
            Node.Image = 8
        Next
		
        ' Must match the header condition above; adding a child under a missing "HP", "DI" or "ID"
        ' node would raise an error and end the load.
        If Not CR77LibLogin.HSIS.CustomID = "CST0003" And CR77Lib.oModObj.CR_f77ExisteColunaTabela("CST_CRL_HIST_PROFISSIONAL", "*") Then
            With oHistProf
                .CodPessoa = CV_colCodPessoa
                .TotalSet = True
                .MontaSet()
                Do While .Retorno = 0
                    Node = tvCV.Nodes.Add("HP", 4, "HP" & .NroSequencial, .NroSequencial & " - " & .NomeCargo, 0, 0)
                    Node.Tag = .NroSequencial
                    Node.Image = 8
                    Node.Expanded = True
                    .LeProximo()
                    VB6Methods.DoEvents6()
                Loop
            End With

            With oDivulg
                .CodPessoa = CV_colCodPessoa
                .TotalSet = True
                .MontaSet()
                Do While .Retorno = 0
                    Node = tvCV.Nodes.Add("DI", 4, "DI" & .NroSequencial, .NroSequencial & " - " & .Titulo, 0, 0)
                    Node.Tag = .NroSequencial
                    Node.Image = 8
                    Node.Expanded = True
                    .LeProximo()
                    VB6Methods.DoEvents6()
                Loop
            End With

            With oIdiomas
                .CodPessoa = CV_colCodPessoa
                .TotalSet = True
                .MontaSet()
                Do While .Retorno = 0
                    Node = tvCV.Nodes.Add("ID", 4, "ID" & .NroSequencial, .NroSequencial & " - " & .Idioma, 0, 0)
                    Node.Tag = .NroSequencial
                    Node.Image = 8
                    Node.Expanded = True
                    .LeProximo()
                    VB6Methods.DoEvents6()
                Loop
            End With
        ElseIf CR77LibLogin.HSIS.CustomID = "CST0003" Then
            ' This branch runs only for CustomID "CST0003", where the IK and OC headers were
            ' created.
            With oIdiomasExt
                .CodPessoa = CV_colCodPessoa
                .TotalSet = True
                .MontaSet()
                Do While .Retorno = 0
                    ' The language label is resolved through CR_fGetDescrCarac from the "IDIOMAS"
                    ' list by CodIdioma, followed by the certification text.
                    Node = tvCV.Nodes.Add("IK", 4, "IK" & .NroSequencial, .NroSequencial & " - " & CR77Lib.oModObj.CR_fGetDescrCarac(("IDIOMAS"), (.CodIdioma)) & " - " & .Certificacao, 0, 0)
                    Node.Tag = .NroSequencial
                    Node.Image = 8
                    Node.Expanded = True
                    .LeProximo()
                    VB6Methods.DoEvents6()
                Loop
            End With

            With oOrgaoClasse
                .CodPessoa = CV_colCodPessoa
                .TotalSet = True
                .MontaSet()
                Do While .Retorno = 0
                    Node = tvCV.Nodes.Add("OC", 4, "OC" & .NroSequencial, .NroSequencial & " - " & .NomeConselho, 0, 0)
                    Node.Tag = .NroSequencial
                    Node.Image = 8
                    Node.Expanded = True
                    .LeProximo()
                    VB6Methods.DoEvents6()
                Loop
            End With
        End If

        ' Nodes is 1-based, so index 1 is the "Root" node added first.
        If tvCV.Nodes.Count > 1 Then tvCV.SelectedItem = tvCV.Nodes(1)
        tvCV.SetFocus()

        '    # Deschama Barra de Botões
L0:     CRTBAR1.CR_SetBarra(("1220201"))
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

        '    # Tratamento de erros
L1:     Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carrega Áreas de Interesse", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Adds the records of one segment under its existing header node without clearing it first. It
    ''' covers formation, courses, experience, professional history, divulgations, languages and
    ''' class bodies; any other value adds nothing.
    ''' </summary>
    Private Sub sCarregaSegmento(ByVal pSeg As crEnumCVSegmento)
        Dim Node As VB6Node

        On Error Resume Next

        Select Case pSeg
            Case Is = crEnumCVSegmento.cr0Formacao
                With oEscolar
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        Node = tvCV.Nodes.Add("FE", 4, "FE" & .NroSequencial, .NroSequencial & " - " & .NomeCurso, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With
            Case Is = crEnumCVSegmento.cr1Cursos
                With oCurso
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        Node = tvCV.Nodes.Add("CT", 4, "CT" & .NroSequencial, .NroSequencial & " - " & .Denominacao & " - " & .DataInicio, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With
            Case Is = crEnumCVSegmento.cr2Experiencia
                With oExper
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        ' Here experience and history labels read "seq - Cargo: name", unlike the
                        ' labels built by sCarregaCurriculo.
                        Node = tvCV.Nodes.Add("EX", 4, "EX" & .NroSequencial, .NroSequencial & " - Cargo: " & .NomeCargo, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With
            Case Is = crEnumCVSegmento.cr10HistoricoProfissional
                With oHistProf
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        Node = tvCV.Nodes.Add("HP", 4, "HP" & .NroSequencial, .NroSequencial & " - Cargo: " & .NomeCargo, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With
            Case Is = crEnumCVSegmento.cr11Divulgacoes
                With oDivulg
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        Node = tvCV.Nodes.Add("DI", 4, "DI" & .NroSequencial, .NroSequencial & " - " & .Titulo, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With
            Case Is = crEnumCVSegmento.cr12Idiomas
                With oIdiomas
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        Node = tvCV.Nodes.Add("ID", 4, "ID" & .NroSequencial, .NroSequencial & " - " & .Idioma, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With

            ' Without Is, a Case value also compares for equality, so this branch is chosen
            ' exactly like the others.
            Case crEnumCVSegmento.cr14OrgaoClasseK
                With oOrgaoClasse
                    .CodPessoa = CV_colCodPessoa
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        Node = tvCV.Nodes.Add("OC", 4, "OC" & .NroSequencial, .NroSequencial & " - " & .NomeConselho, 0, 0)
                        Node.Tag = .NroSequencial
                        Node.Image = 8
                        Node.Expanded = True
                        .LeProximo()
                        VB6Methods.DoEvents6()
                    Loop 
                End With
        End Select
	End Sub
	
	''' <summary>
	''' Raised by the selector. A confirmed choice copies the person, matriculation, grouping,
	''' branch and name into the shared CV_col variables that every load and delete reads.
	''' </summary>
	Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        '    # Se o usuário confirmou a seleção avisa Principal,
        '    # trocando de página
        If Status Then
            ' CV_colCodPessoa must be set before sCarregaCurriculo runs, since each MontaSet
            ' filters by it.
            CV_colCodPessoa = CRMATR1.CR_oCodPessoa
            CV_colNroMatric = CRMATR1.CR_oMatricula
            CV_colCodAgrupMatr = CRMATR1.CR_oCodAgrupMatr
            CV_colNroFilial = CRMATR1.CR_oNroFilial
            CV_colNomePessoa = CRMATR1.CR_oNomePessoa
			SSTab1.Enabled = True
			sCarregaCurriculo()
		Else
            ' On cancel the tree is emptied and the keys reset to -1, the same "nothing selected"
            ' value Form_Load and tvCV_NodeClick use.
            tvCV.Nodes.Clear()
            SSTab1.Enabled = False
			CRTBAR1.CR_SetBarra(("2220202"))
			CV_colCodPessoa = -1
			CV_colNroMatric = -1
			CV_colNroFilial = 0
			CV_colOpcCurr = -1
		End If
		
	End Sub
	
	''' <summary>
	''' Lists the person's profile factors in grFat, one row per oPerfil record starting at row 1,
	''' then shows the details of the first row.
	''' </summary>
	Private Sub sMostraTelaPerfil()
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		
		Dim i As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		With grFat
			' Setting Rows to 1 first drops every old data row, so a person with fewer factors
			' shows no leftover lines.
			.Rows = 1
			' At 230 twips per row, a 2300-twip grid gets 10 rows (0 to 9) before any growing is
			' needed.
			.Rows = .Height / 230
		End With
		
		txDescrGrau.Text = ("")
		UltFat = 0
		
		With oPerfil
			.CodPessoa = CV_colCodPessoa
			.TotalSet = True
			.MontaSet()
			' i is the next grid row to fill; row 0 is the header.
			i = 1
			Do While .Retorno = 0
				' Columns hold group code, group name, factor code, factor name and grade;
				' grFat_Click reads columns 0, 2, 3 and 4 back by these positions.
				grFat.Row = i
				grFat.Col = 0 : grFat.ColAlignment(0) = 2
				grFat.Text = .CodGrupoFator
				
				grFat.Col = 1
				grFat.Text = CR77Lib.oModObj.CR_f76GetNomeGrupoFator(.CodGrupoFator)
				
				grFat.Col = 2
				grFat.Text = .CodFator
				
				grFat.Col = 3
				grFat.Text = .DenominacaoFator
				
				grFat.Col = 4 : grFat.ColAlignment(4) = 7
				grFat.Text = CStr(.OrdemGrau)
				
				i = i + 1
				' Keeps one spare row below the data: with Rows = 10, filling row 9 makes i = 10,
				' which is above 9, so Rows becomes 11.
				If i > grFat.Rows - 1 Then grFat.Rows = i + 1
				.LeProximo()
			Loop 
		End With
		
		' With at least one factor, row 1 is selected and grFat_Click is called directly, so
		' I_PERFIL and the detail boxes describe that row.
		If i > 1 Then
			UltFat = i
			grFat.Row = 1
			grFat_Click()
		End If
		
		' Applied after the grid is filled; grFat_Click sets its own bar, and this call replaces
		' it.
		CRTBAR1.CR_SetBarra(("1220201"))
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
L1: 
		i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume L0
		
	End Sub
	
	''' <summary>
	''' Returns a sentence naming the course and event through which the person gained the given
	''' factor grade, or an empty string when no history row joins to a course and event.
	''' </summary>
	Public Function fBuscaOrigHab(ByRef pCodPes As Integer, ByRef pCodGrpFator As String, ByRef pCodFator As String, ByRef pNroGrau As Short) As Object
		Dim Rst As ADODB.Recordset
		Dim Ret As Short
		
		On Error GoTo L1
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' The query joins the profile history to TRN_CURSO and TRN_EVENTO on course, event and the
		' course company, limited to the company in CR77Lib.P_EmpCurso.
		Sql = "SELECT TRN_CURSO.crsCodCurso, TRN_CURSO.crsTituloCurso, TRN_EVENTO.eveCodEvento,"
		
        Sql = Sql & " TRN_EVENTO.eveTituloEvento, TRN_EVENTO.eveDataInicio"
        Sql = Sql & " FROM CRL_PESSOA_PERFIL_HIST, TRN_CURSO, TRN_EVENTO "
        Sql = Sql & " WHERE CRL_PESSOA_PERFIL_HIST.CodCurso = TRN_CURSO.crsCodCurso"
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodEmpresaCurso = TRN_CURSO.crsCodEmpresa "
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodCurso = TRN_EVENTO.eveCodCurso"
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodEvento = TRN_EVENTO.eveCodEvento"
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodEmpresaCurso = TRN_EVENTO.eveCodEmpresa"
        ' String values are quoted, with single quotes doubled so a quote inside a code stays part
        ' of the literal.
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodEmpresaCurso = '" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
        ' Person and grade are numeric parameters and are appended without quotes.
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodPessoa = " & (pCodPes)
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodGrupoFator = '" & Replace(pCodGrpFator, "'", "''") & "'"
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.CodFator = '" & Replace(pCodFator, "'", "''") & "'"
        Sql = Sql & " AND CRL_PESSOA_PERFIL_HIST.OrdemGrau = " & (pNroGrau)

        ' Runs directly on the login connection rather than through a data object.
        Rst = CR77LibLogin.HSIS.BDConexao.Execute(Sql, , 0)

        ' Only the first row is used; further matching rows are ignored.
        If Rst.EOF Then
            fBuscaOrigHab = ("")
        Else

            ' For course 12 "Curso X" in event 3 "Turma A", this gives "Habilidade desenvolvida
            ' por curso : 12 - Curso X no Evento 3 - Turma A em " followed by the event start
            ' date.
            fBuscaOrigHab = ("Habilidade desenvolvida por curso : " & Rst.Fields(("crsCodCurso")).Value & " - " & _
            Rst.Fields(("crsTituloCurso")).Value & " no Evento " & Rst.Fields(("eveCodEvento")).Value & " - " & _
            Rst.Fields(("eveTituloEvento")).Value & " em " & Rst.Fields(("eveDataInicio")).Value)
        End If

' Reached on both success and error, so the recordset is closed and released either way.
L0:     If Not Rst Is Nothing Then Rst.Close()
        Rst = Nothing

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

        '    # Tratamento de erros
L1:     Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca Origem Habilidade", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected specific-knowledge record by person and CV_colNroSeq. It returns True
	''' only when Exclui leaves Retorno at 0, and writes an audit entry only in that case.
	''' </summary>
	Private Function fExcluiConhEsp() As Boolean
		'--------------------------------------------------------------------------------
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Set to False before the call, so an error caught by L1 also returns False; the toolbar
		' handler stores the result in CV_colRetorno and rebuilds the tree only on True.
		fExcluiConhEsp = False
		
		With oConhEsp
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			' CV_colNroSeq comes from the last node clicked in tvCV_NodeClick.
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiConhEsp = True
				CR77Lib.oAudit.CR_Registra(("Currículo/ConhecEspecificos/Edita/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão Conhec. Específicos", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected course with the same pattern: key fields from the shared selection,
	''' Exclui, then True and an audit entry only when Retorno is 0.
	''' </summary>
	Private Function fExcluiCurso() As Boolean
		'--------------------------------------------------------------------------------
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiCurso = False
		
		With oCurso
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiCurso = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Curso/Exclui/Matr.: " & CV_colNroMatric & "Seq.:" & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Curso", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes a profile factor. Its key is group, factor and grade taken from I_PERFIL, which
	''' grFat_Click fills, so a grid row must have been clicked first.
	''' </summary>
	Private Function fExcluiFator() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiFator = False
		
		With oPerfil
			.CodPessoa = CV_colCodPessoa
			.CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
			.CodFator = I_PERFIL.P_prfCodFator
			.OrdemGrau = I_PERFIL.P_prfNroGrau
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiFator = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Experiencias/Exclui/Matr.:" & CV_colNroMatric & "/Fator: " & I_PERFIL.P_prfCodFator))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Fator", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected experience record; it returns True and audits only when Retorno is 0.
	''' </summary>
	Private Function fExcluiExperiencia() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiExperiencia = False
		
		With oExper
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiExperiencia = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Experiencias/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Experiência", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected professional-history record; it returns True and audits only when
	''' Retorno is 0.
	''' </summary>
	Private Function fExcluiHistProfissional() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiHistProfissional = False
		
		With oHistProf
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiHistProfissional = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Histórico Profissional/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Hist. Profissional", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected divulgation or lecture record; it returns True and audits only when
	''' Retorno is 0.
	''' </summary>
	Private Function fExcluiDivulgacoes() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiDivulgacoes = False
		
		With oDivulg
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiDivulgacoes = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Divulgações e Palestras/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Divulgações e Palestras", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected language record from the standard languages segment (ID nodes).
	''' </summary>
	Private Function fExcluiIdiomas() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiIdiomas = False
		
		With oIdiomas
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiIdiomas = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Idiomas/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With

L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Idioma", 0)
        Resume L0

    End Function

    ''' <summary>
    ''' Deletes from the extended languages segment (IK nodes, only built for CustomID "CST0003"),
    ''' using the same person and sequence key.
    ''' </summary>
    Private Function fExcluiIdiomasExt() As Boolean

        '    # Trata erros da rotina */
        On Error GoTo L1
        Dim Ret As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fExcluiIdiomasExt = False

        With oIdiomasExt
            .CodPessoa = CV_colCodPessoa
            .NroSequencial = CV_colNroSeq
            .Exclui()

            If .Retorno = 0 Then
                fExcluiIdiomasExt = True
                ' The audit text is the same as for the standard languages segment.
                CR77Lib.oAudit.CR_Registra(("Currículo/Idiomas/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
            End If
        End With

L0:     Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

L1:     Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Idioma", 0)
        Resume L0

	End Function
	''' <summary>
	''' Deletes the selected class-body record (OC nodes); it returns True and audits only when
	''' Retorno is 0.
	''' </summary>
	Private Function fExcluiOrgaoClasse() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiOrgaoClasse = False
		
		With oOrgaoClasse
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiOrgaoClasse = True
				CR77Lib.oAudit.CR_Registra(("Currículo/OrgaoClasse/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With

L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Orgão Classe", 0)
        Resume L0

    End Function

    ''' <summary>
    ''' Deletes the selected other-experience record; it returns True and audits only when Retorno
    ''' is 0.
    ''' </summary>
    Private Function fExcluiOutrExper() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiOutrExper = False
		
		With oOutrExp
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiOutrExper = True
				CR77Lib.oAudit.CR_Registra(("Currículo/OutrasExperiências/Edita/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With

L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão Outras Experiências", 0)
        Resume L0

    End Function

    ''' <summary>
    ''' Deletes a training by person, company, event and course. These codes come from the split of
    ''' a TR node's Tag in tvCV_NodeClick, not from CV_colNroSeq.
    ''' </summary>
    Private Function fExcluiTreinamento() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiTreinamento = False
		
		With oTrein
			.CodPessoa = CV_colCodPessoa
			' If a TR header node was clicked, these three codes keep the values from the last TR
			' record clicked.
			.CodEmpresa = CV_colCodEmpresa
			.CodEvento = CV_colCodEvento
			.CodCurso = CV_colCodCurso
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiTreinamento = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Treinamento/Exclui/Matr.: " & CV_colNroMatric & "Seq.:" & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Treinamento", 0)
		Resume L0
		
	End Function

    ''' <summary>
    ''' Opens the scheduling history as a modal window; the button is visible only when CustomID
    ''' equals "CST0049".
    ''' </summary>
    Private Sub cmdAgendamento_Click() Handles cmdAgendamento.Click
        f77HistAgenda.Show(1, Nothing)
    End Sub

    ''' <summary>
    ''' Central dispatcher for the toolbar. It reads CV_colOpcCurr to decide which modal form or
    ''' delete function applies to the current selection.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim Ret As Short

        '    # Trata erros do botão clicado
        On Error GoTo L7

        ' Buttons are told apart by their Key text.
        Select Case button.Key

            Case Is = "SAI"
                '            # Saída
                VB6Methods.Unload6(Me)
                Exit Sub

            ' Cancel restores the neutral bar and resets CV_colOperacao; failed privilege checks
            ' and refused confirmations below reach this branch by clicking Cancel through code.
            Case Is = "CANCELA"
                '            # Tratamento para fechar a barra
                CRTBAR1.CR_SetBarra(("1220201"))
                CV_colOperacao = 0

            Case Is = "EDITA"
                '            # Abre Edição de Perfil
                If Not (CR77Lib.CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, crEnumPrivilegios.CR2Altera, 0)) Then
                    ' Clicking Cancel by code, rather than just exiting, runs the CANCELA branch
                    ' so the toolbar is reset consistently.
                    CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.crTBCancel))
                    Exit Sub
                End If

                ' CV_colOperacao is set to 0 here and to 1 in INCLUI before the same modal forms
                ' are opened.
                CV_colOperacao = 0
                ' Profile factors (cr4Perfil) have no case here, so Edit on the profile tab opens
                ' nothing.
                Select Case CV_colOpcCurr
                    Case Is = crEnumCVSegmento.cr0Formacao
                        f77FormacaoEditaNew.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr1Cursos
                        f77CursoEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr2Experiencia
                        f77ExperienciaEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr3Referencia
                        f77ReferenciaEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr5AreaInteresse
                        f77InteresseEdita.Show(1, Nothing)
                    ' Training records open a display form rather than an edit form.
                    Case Is = crEnumCVSegmento.cr6Treinamentos
                        f77TreinamentoExibe.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr7OutrExper
                        f77OutrExperEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr8ConhecEsp
                        f77ConhecEspEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr9EntrAdmissao
                        f77EntrAdmFichaIndiv.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr10HistoricoProfissional
                        f77HistProfissionalEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr11Divulgacoes
                        f77DivulgacoesEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr12Idiomas
                        f77IdiomasEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr13IdiomasK
                        f77IdiomasExtEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr14OrgaoClasseK
                        f77OrgaoClEdita.Show(1, Nothing)
                End Select

                ' CV_colRetorno is read after the modal form closes; True rebuilds the tree.
                If CV_colRetorno Then sCarregaCurriculo()

            ' Insert uses the same privilege as Edit. Its list adds the profile form and leaves
            ' out training, so Insert on a training node opens nothing.
            Case Is = "INCLUI"
                '            # Abre Inclusão de Perfil
                If Not (CR77Lib.CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, crEnumPrivilegios.CR2Altera, 0)) Then
                    CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.crTBCancel))
                    Exit Sub
                End If

                CV_colOperacao = 1
                Select Case CV_colOpcCurr
                    Case Is = crEnumCVSegmento.cr0Formacao
                        f77FormacaoEditaNew.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr1Cursos
                        f77CursoEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr2Experiencia
                        f77ExperienciaEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr3Referencia
                        f77ReferenciaEdita.Show(1, Nothing)
                    ' Inserting a profile factor is only possible here, since the profile tab sets
                    ' CV_colOpcCurr to cr4Perfil.
                    Case Is = crEnumCVSegmento.cr4Perfil
                        f77PerfilEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr5AreaInteresse
                        f77InteresseEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr7OutrExper
                        f77OutrExperEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr8ConhecEsp
                        f77ConhecEspEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr9EntrAdmissao
                        f77EntrAdmFichaIndiv.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr10HistoricoProfissional
                        f77HistProfissionalEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr11Divulgacoes
                        f77DivulgacoesEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr12Idiomas
                        f77IdiomasEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr13IdiomasK
                        f77IdiomasExtEdita.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr14OrgaoClasseK
                        f77OrgaoClEdita.Show(1, Nothing)

                End Select

                ' The Else branch runs when CV_colRetorno is False or the segment is the profile,
                ' so in both cases only the grid is refreshed.
                If CV_colRetorno And CV_colOpcCurr <> crEnumCVSegmento.cr4Perfil Then
                    sCarregaCurriculo()
                Else
                    sMostraTelaPerfil()
                End If

            ' Delete checks the separate delete privilege, then asks for confirmation before
            ' anything is removed.
            Case Is = "EXCLUI"
                If Not (CR77Lib.CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, crEnumPrivilegios.CR3Exclui, 0)) Then
                    CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.crTBCancel))
                    Exit Sub
                End If

                ' Any answer other than Yes cancels through the toolbar, leaving the record
                ' untouched.
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.crTBCancel))
                    Exit Sub
                End If
                ' Each delete function stores its Boolean result in CV_colRetorno, which decides
                ' the refresh below.
                Select Case CV_colOpcCurr
                    Case Is = crEnumCVSegmento.cr0Formacao
                        CV_colRetorno = fExcluiFormacao()
                    Case Is = crEnumCVSegmento.cr1Cursos
                        CV_colRetorno = fExcluiCurso()
                    Case Is = crEnumCVSegmento.cr2Experiencia
                        CV_colRetorno = fExcluiExperiencia()
                    Case Is = crEnumCVSegmento.cr3Referencia
                        CV_colRetorno = fExcluiReferencia()
                    Case Is = crEnumCVSegmento.cr4Perfil
                        CV_colRetorno = fExcluiFator()
                    Case Is = crEnumCVSegmento.cr5AreaInteresse
                        CV_colRetorno = fExcluiInteresse()
                    Case Is = crEnumCVSegmento.cr6Treinamentos
                        CV_colRetorno = fExcluiTreinamento()
                    Case Is = crEnumCVSegmento.cr7OutrExper
                        CV_colRetorno = fExcluiOutrExper()
                    Case Is = crEnumCVSegmento.cr8ConhecEsp
                        CV_colRetorno = fExcluiConhEsp()
                    ' For interview forms, Delete opens the form window instead of calling a
                    ' delete function, and CV_colRetorno keeps its previous value.
                    Case Is = crEnumCVSegmento.cr9EntrAdmissao
                        f77EntrAdmFichaIndiv.Show(1, Nothing)
                    Case Is = crEnumCVSegmento.cr10HistoricoProfissional
                        CV_colRetorno = fExcluiHistProfissional()
                    Case Is = crEnumCVSegmento.cr11Divulgacoes
                        CV_colRetorno = fExcluiDivulgacoes()
                    Case Is = crEnumCVSegmento.cr12Idiomas
                        CV_colRetorno = fExcluiIdiomas()
                    Case Is = crEnumCVSegmento.cr13IdiomasK
                        CV_colRetorno = fExcluiIdiomasExt()
                    Case Is = crEnumCVSegmento.cr14OrgaoClasseK
                        CV_colRetorno = fExcluiOrgaoClasse()

                End Select

                ' Same refresh rule as Insert: tree rebuild on success outside the profile, grid
                ' reload otherwise.
                If CV_colRetorno And CV_colOpcCurr <> crEnumCVSegmento.cr4Perfil Then
                    sCarregaCurriculo()
                Else
                    sMostraTelaPerfil()
                End If

            ' Printing has its own privilege string, and a refusal exits silently without
            ' resetting the toolbar.
            Case Is = "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(CV_sPrivilegioImpCurriculo, crEnumPrivilegios.CR4Impressao, 0) Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Opened modeless (0), so this form stays usable while the print window is open.
                f77CurriculoImprime.Show(0, Nothing)
                VB6Methods.DoEvents6()
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        End Select

' Normal end and error path both restore the mouse pointer; the SAI branch exits before this
' because the form is already unloading.
L6:     Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
        
' Shows the error and resumes at L6 so the pointer is reset.
L7:     Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L6
		
	End Sub
	
	''' <summary>
	''' Deletes the selected reference record; it returns True and audits only when Retorno is 0.
	''' </summary>
	Private Function fExcluiReferencia() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiReferencia = False
		
		With oRefer
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiReferencia = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Referências/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Referências", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Deletes the selected interest-area record; it returns True and audits only when Retorno is
	''' 0.
	''' </summary>
	Private Function fExcluiInteresse() As Boolean
		
		'    # Trata erros da rotina */
		On Error GoTo L1
		Dim Ret As Short
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		fExcluiInteresse = False
		
		With oAreaInt
			.CodPessoa = CV_colCodPessoa
			.NroSequencial = CV_colNroSeq
			.Exclui()
			
			If .Retorno = 0 Then
				fExcluiInteresse = True
				CR77Lib.oAudit.CR_Registra(("Currículo/Área Interesse/Edita/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
			End If
		End With
		
L0: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Function
		
L1: 
		Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Área Interesse", 0)
		Resume L0
		
	End Function
	
	''' <summary>
	''' Copies the current grid row into I_PERFIL, which fExcluiFator and the profile forms rely on,
	''' then fills the grade, factor and origin detail boxes for that row.
	''' </summary>
	Private Sub grFat_Click() Handles grFat.Click
		
		With grFat
			
			' Column 0 holds the group code; an empty cell marks one of the spare rows below the
			' data.
			.Col = 0
			
			' On a blank row only the toolbar changes, and I_PERFIL keeps the previous row's
			' values.
			If .Text = "" Then
				CRTBAR1.CR_SetBarra(("1220202"))
				Exit Sub
			End If
			
			' Reading each value means moving .Col first, since .Text always refers to the current
			' cell.
			I_PERFIL.P_prfCodGrupoFator = .Text
			
			.Col = 2
			I_PERFIL.P_prfCodFator = grFat.Text
			
			.Col = 3
			I_PERFIL.P_prfDenomFator = .Text
			
			.Col = 4
			' Val turns the grade text back into a number, so "3" gives 3 and a blank cell gives
			' 0.
			I_PERFIL.P_prfNroGrau = Val(.Text)
			
			' Selecting columns 0 to 4 highlights the whole row.
			.Col = 0 : .ColSel = 4
		End With
		
		' CR_CodGrupoFator must be set before CR_GetGrau looks up the factor and grade; when the
		' lookup fails, txDescrGrau keeps its earlier text.
		With A_CCrl.oFator
			.CR_CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
			If .CR_GetGrau(I_PERFIL.P_prfCodFator, I_PERFIL.P_prfNroGrau) Then
				txDescrGrau.Text = .CR_DescricaoGrau
			End If
		End With
		
		txDescrFator.Text = CR77Lib.oModObj.CR_f76GetDescrFator((I_PERFIL.P_prfCodGrupoFator), (I_PERFIL.P_prfCodFator), (I_PERFIL.P_prfNroGrau))
		
		' The origin comes from fBuscaOrigHab, which may return an empty string when no course
		' history matches.
		txOrigem.Text = fBuscaOrigHab(CV_colCodPessoa, I_PERFIL.P_prfCodGrupoFator, I_PERFIL.P_prfCodFator, I_PERFIL.P_prfNroGrau)

        ' Only for CustomID "CST0049": reads the registration history for this exact factor and
        ' grade and shows its note and who recorded it.
        If CR77LibLogin.HSIS.CustomID = "CST0049" Then
            With oPerfilHist
                .CodPessoa = CV_colCodPessoa
                .CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
                .CodFator = I_PERFIL.P_prfCodFator
                .OrdemGrau = I_PERFIL.P_prfNroGrau
                .TotalSet = True
                .MontaSet()
                lblRegistro.Caption = ""
                txObservacao.Text = ""
                If .Retorno = 0 Then
                    ' The note is stored in four parts that are joined in order.
                    txObservacao.Text = .Observacao1 + .Observacao2 + .Observacao3 + .Observacao4
                    ' The date is formatted as day/month/year, followed by the stored hour text
                    ' and user code.
                    lblRegistro.Caption = "Data/Hora Registro: " + VB6Methods.Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)
                    lblRegistro.Caption += "  " + .HoraRegistro
                    lblRegistro.Caption += "  Usuário: " + .CodUsuario
                End If
            End With
        End If
        ' Set last, so a valid row ends with this bar.
        CRTBAR1.CR_SetBarra(("1210101"))
		
	End Sub


    ''' <summary>
    ''' Double-click opens the profile history form for the clicked factor, only for CustomID
    ''' "CST0049"; blank rows are ignored.
    ''' </summary>
    Private Sub grFat_DblClick() Handles grFat.DblClick
        On Error Resume Next

        With grFat
            ' Checks the group-code column of the current row to tell a real row from a spare one.
            .Col = 0
            ' trata falhas
            If .Text = "" Then Exit Sub
        End With

        ' The history form is modal; Refresh repaints this form after it closes.
        If CR77LibLogin.HSIS.CustomID = "CST0049" Then
            f77PerfilHistorico.Show(1, Nothing)
            Me.Refresh()
        End If

    End Sub
	
	''' <summary>
	''' Switching tabs changes CV_colOpcCurr, so toolbar actions apply to the tree on tab 0 and to
	''' the profile grid on tab 1.
	''' </summary>
	Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
		
        On Error Resume Next
		
		' Tab 0 clears the segment until a node is clicked; tab 1 reloads the grid each time it is
		' shown.
		Select Case SSTab1.Tab
			Case 0
                '            # Deschama Barra de Botões
                SSTab1.HelpContextID = 301210
                CRTBAR1.CR_SetBarra(("2220201"))
				CV_colOpcCurr = crEnumCVSegmento.cr9Unselected
			Case 1
                CRTBAR1.CR_SetBarra(("1220201"))
				CV_colOpcCurr = crEnumCVSegmento.cr4Perfil
                sMostraTelaPerfil()
        End Select

        VB6Methods.DoEvents6()
		
	End Sub
	
	''' <summary>
	''' Keeps the help context the same as the one tab 0 sets on click.
	''' </summary>
	Private Sub SSTab1_GotFocus() Handles SSTab1.GotFocus
        SSTab1.HelpContextID = 301210
	End Sub


    ''' <summary>
    ''' Double-click goes through the toolbar's Edit button, so the same privilege check and segment
    ''' dispatch apply; nothing happens when Edit is disabled.
    ''' </summary>
    Private Sub tvCV_DblClick() Handles tvCV.DblClick
        If CRTBAR1.CR_BotaoAtivo((crEnumTBBotoes.crTBEdit)) Then CRTBAR1.CR_ClicaBotao((crEnumTBBotoes.crTBEdit))
    End Sub

    ''' <summary>
    ''' Turns the clicked node into the shared selection that CRTBAR1_Clicado and the delete
    ''' functions read: the segment in CV_colOpcCurr, and the sequence in CV_colNroSeq or the
    ''' training codes.
    ''' </summary>
    Private Sub tvCV_NodeClick(ByVal Node As VB6Node) Handles tvCV.NodeClick
        On Error GoTo L31
        Dim PosArroba As Short
        Dim PosPercent As Short
        Dim Linha As Short
        Dim Ret As Short
        ' Linha records how far the handler got and is appended to the error message in L31,
        ' together with the node Tag.
        Linha = 0
        ' Only the root has no parent; clicking it clears the segment to -1.
        If Node.Parent Is Nothing Then
            CRTBAR1.CR_SetBarra(("2220201"))
            CV_colOpcCurr = -1
            Exit Sub
        End If
        Linha = 1
        ' Header and record keys share the same first two letters ("FE" and "FE3"), so a header
        ' click also selects its segment; only the parent check below tells them apart.
        Select Case Strings.Left(Node.Key, 2)
            Case Is = "FE"
                Linha = 3
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr0Formacao
            Case Is = "CT"
                Linha = 4
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr1Cursos
            Case Is = "EX"
                Linha = 5
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr2Experiencia
            Case Is = "RE"
                Linha = 6
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr3Referencia
            Case Is = "AI"
                Linha = 7
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr5AreaInteresse
            ' Training sets its own bar here, and the final parent check may replace it;
            ' CV_colNroSeq is not touched for this segment.
            Case Is = "TR"
                CRTBAR1.CR_SetBarra(("2110101"))
                Linha = 8
                CV_colOpcCurr = crEnumCVSegmento.cr6Treinamentos
                Linha = 9
                ' Header nodes have no composite Tag, so the split runs only for training records.
                If Node.Parent.Key <> "Root" Then
                    ' For the Tag "10@7%2", PosArroba is 3, so the event is the first two
                    ' characters, "10".
                    PosArroba = InStr(Node.Tag, "@")
                    Linha = 10
                    CV_colCodEvento = Trim(Strings.Left(Node.Tag, PosArroba - 1))
                    Linha = 11
                    PosPercent = InStr(Node.Tag, "%")
                    Linha = 111
                    ' The course lies between the two separators: PosPercent is 5, so Mid takes 5
                    ' - 4 = 1 character from position 4, giving "7".
                    CV_colCodCurso = Trim(Mid(Node.Tag, PosArroba + 1, PosPercent - (PosArroba + 1)))
                    Linha = 112
                    ' Everything after "%" is the company, giving "2".
                    CV_colCodEmpresa = Trim(Mid(Node.Tag, PosPercent + 1))
                End If
                Linha = 12
            Case Is = "OE"
                Linha = 13
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr7OutrExper
            Case Is = "CE"   'Conhecimento Específicos
                Linha = 131
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr8ConhecEsp
            ' Interview forms set their own bar, and the early exit below keeps it for both the
            ' header and the form nodes.
            Case Is = "EA"
                CRTBAR1.CR_SetBarra(("2120202"))
                Linha = 132
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr9EntrAdmissao
            Case Is = "HP"  'Histórico Profissional
                Linha = 133
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr10HistoricoProfissional
            Case Is = "DI"  'Divulgações e Palestras
                Linha = 134
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr11Divulgacoes
            Case Is = "ID"  'Idiomas
                Linha = 135
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr12Idiomas
            Case "IK"
                Linha = 136
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr13IdiomasK
            Case Is = "OC"   'Orgão Classe
                Linha = 137
                CV_colNroSeq = Val(Node.Tag)
                CV_colOpcCurr = crEnumCVSegmento.cr14OrgaoClasseK
            ' For any other prefix CV_colOpcCurr keeps its previous value; only the bar changes
            ' here, and the parent check below then replaces it.
            Case Else
                Linha = 133
                CRTBAR1.CR_SetBarra(("2220201"))
        End Select
        ' Headers (parent "Root") get the bar for a segment with no record chosen; records get the
        ' one for a chosen record.
        Linha = 14
        ' mude a barra dependendo do nó
        If Strings.Left(Node.Key, 2) = "EA" Then Exit Sub
        ' Reading Node.Parent.Key is safe at this point because root clicks have already returned.
        If (Node.Parent.Key = "Root") Then
            Linha = 15
            CRTBAR1.CR_SetBarra(("1220201"))
        Else
            Linha = 16
            CRTBAR1.CR_SetBarra(("2110101"))
        End If
L30:    Exit Sub
' The message adds Linha and the node Tag to the error text, then resumes at L30, leaving whatever
' shared values were already set.
L31:    Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description & "  Linha: " & CStr(Linha) & "  Tag: " & Node.Tag, 16, "Operação", 0)
        Resume L30
    End Sub

    ''' <summary>
    ''' Deletes the selected school-formation record by person and CV_colNroSeq; it returns True and
    ''' audits only when Retorno is 0.
    ''' </summary>
    Private Function fExcluiFormacao() As Boolean

        '    # Trata erros da rotina */
        On Error GoTo L1
        Dim Ret As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        fExcluiFormacao = False

        With oEscolar
            .CodPessoa = CV_colCodPessoa
            .NroSequencial = CV_colNroSeq
            .Exclui()

            ' A nonzero Retorno leaves the result False, so the toolbar handler only reloads the
            ' grid and the tree keeps showing the record.
            If .Retorno = 0 Then
                fExcluiFormacao = True
                CR77Lib.oAudit.CR_Registra(("Currículo/Formação Escolar/Exclui/Matr.:" & CV_colNroMatric & "/Seq.: " & CV_colNroSeq))
            End If
        End With

L0:     Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Function

L1:     Ret = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exclusão de Formação Escolar", 0)
        Resume L0

    End Function

End Class
