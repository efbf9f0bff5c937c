' Edits one sequenced entry (a title and a long description) belonging to the person in
' CV_colCodPessoa, through the shared oDivulg data object. Form_Load picks insert or edit mode
' from CV_colOperacao and calls sMostraTela to fill the fields. The toolbar handler validates,
' saves and audits the entry, or cancels it. liModoEdicao (1 insert, 0 edit) is passed to Salva.
' The description is stored as six fields and joined again when shown. lfLoading keeps
' programmatic field fills from changing the toolbar state.
Option Strict Off
Option Explicit On

Friend Class f77DivulgacoesEdita
	Inherits VBLibrary.VB6Form
	
	Private oDivulg As New o76CVDivulgacoes
	
	Private lfLoading As Boolean
	Private liModoEdicao As Short
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.ObjectIsInitializing = False
	End Sub
	
	Private Sub CRTBAR1_Clicado(button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        
        On Error GoTo ErrorHandler
		
		Dim liResp As Short
		
		Select Case button.Key
			
			Case "SAI"
				
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
				
			Case "CANCELA"
				
				CRTBAR1.CR_SetBarra("00022") 'Estado Inicial
				
				' In insert mode, cancel closes the form and reports no change. In edit mode it
				' reloads the stored values from CV_colNroSeq, which discards unsaved typing.
				If liModoEdicao = 1 Then
					CV_colRetorno = False
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
				Else 
					txNroSeq.Text = CStr(CV_colNroSeq)
					sMostraTela(0)
				End If
				
			Case "SALVA"
				
				'***************************************************************
				'                   VALIDACAO DE CRITICAS
				'***************************************************************
				
                If Trim(txTitulo.Text) = "" Then
                    ' A title that is empty or only spaces is rejected before anything is sent to
                    ' oDivulg.
                    oErr.CR_Msg(14, 64, "Crítica")
                    txTitulo.SetFocus()
                    Exit Sub
                End If
				
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
				'***************************************************************
				'                  OPERACAO DE INCLUSAO / ALTERACAO
				'***************************************************************
				
				With oDivulg
					
					.CodPessoa = CV_colCodPessoa
					.NroSequencial = CShort(txNroSeq.Text)
					.Titulo = txTitulo.Text
					' The description is split into 250-character slices. For 600 characters,
					' Descricao gets 1–250, Descricao1 gets 251–500, Descricao2 gets 501–600, and
					' the rest get empty strings. Text past 1500 characters is dropped.
					.Descricao = Mid(txDescricao.Text, 1, 250)
					.Descricao1 = Mid(txDescricao.Text, 251, 250)
					.Descricao2 = Mid(txDescricao.Text, 501, 250)
					.Descricao3 = Mid(txDescricao.Text, 751, 250)
					.Descricao4 = Mid(txDescricao.Text, 1001, 250)
					.Descricao5 = Mid(txDescricao.Text, 1251, 250)
					
					
					liResp = .BuscaChave()
					
					.Salva(liModoEdicao)
					' A Retorno above 2 is treated as a failure. On success the form switches to
					' edit mode and clicks Cancel, which reloads the saved row through
					' sMostraTela(0).
					If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    Else
                        oAudit.CR_Registra("Currículo/Divulgações e Palestras/Edita/Matr.:" & CV_colNroMatric & "/Seq.:" & CStr(Me.txNroSeq.Text))
                        CV_colRetorno = True
                        liModoEdicao = 0
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancelar)
                    End If
					
				End With
				
		End Select
		
L3: 
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
' Any error is shown and then resumed at L3, so the hourglass pointer is always reset.
ErrorHandler: 
        liResp = CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0))
		Resume L3
		
	End Sub
	
	Private Sub sMostraTela(ByRef pOper As Short)

        On Error GoTo ErrorHandler
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				
		Dim liNumReg As Short
		Select Case pOper
			
			Case 1
				
				liNumReg = oDivulg.BuscaProxRegistro(CV_colCodPessoa)
				
				' A result of -1 hands control to the toolbar's include action instead of
				' preparing a blank entry.
				If liNumReg = -1 Then
					CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluir)
					Exit Sub
				End If
				
				liModoEdicao = 1
				
				CRTBAR1.CR_SetBarra("00021") 'Estado Inicial Inclusão
				
				' The flag stays set until L0, so clearing or filling the text boxes does not
				' trigger the Change handlers' toolbar update.
				lfLoading = True
				txNroSeq.Text = CStr(liNumReg)
				' The new sequence number is stored in CV_colNroSeq, so a later cancel or
				' post-save reload finds this entry.
				CV_colNroSeq = liNumReg
			
				txTitulo.Text = ""
				txDescricao.Text = ""
				
			Case Else
				
                lfLoading = True

                With oDivulg
                    .CodPessoa = CV_colCodPessoa
                    .NroSequencial = CShort(txNroSeq.Text)
                    .TotalSet = False
                    .MontaSet()
                    ' On a nonzero Retorno the fields are left alone and the mode and toolbar are
                    ' not reset.
                    If .Retorno = 0 Then
                        txTitulo.Text = .Titulo
                        txDescricao.Text = .Descricao & .Descricao1 & .Descricao2 & .Descricao3 & .Descricao4 & .Descricao5
                    Else
                        GoTo L0
                    End If
                End With
				
				liModoEdicao = 0
				
				CRTBAR1.CR_SetBarra("00022") 'Estado Inicial
				
		End Select

L0: 
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
ErrorHandler: 
        liNumReg = CShort(oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0))
		Resume L0
		
	End Sub
	
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
				
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00021") 'Estado Inicial
				
        CV_colRetorno = False
				
		With oDivulg
			
			' The connection and class are set before sMostraTela runs, because its lookups go
			' through oDivulg.
			SetaConexao(.BDConexao)
			.BDClasse = HSIS.BDClasse
			
			' A CV_colOperacao of 1 opens a new entry. Any other value loads the entry numbered
			' CV_colNroSeq.
			If CV_colOperacao = 1 Then
				sMostraTela(1)
			Else 
				txNroSeq.Text = CStr(CV_colNroSeq)
				sMostraTela(0)
			End If
			
		End With
    End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		
		On Error Resume Next
		
		oDivulg = Nothing
		
	End Sub
	
	''' <summary>
	''' Only edits made by the user set toolbar pattern 00011. Loads done under lfLoading do not.
	''' </summary>
	Private Sub txTitulo_Change() Handles txTitulo.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txDescricao_Change() Handles txDescricao.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
End Class
