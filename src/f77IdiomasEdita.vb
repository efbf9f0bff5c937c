' Edits one language entry of a person's curriculum, either creating it with the next free
' sequence number or loading an existing one, driven by module-level values such as
' CV_colOperacao, CV_colCodPessoa and CV_colNroSeq that are set before the form opens. Form_Load
' connects the picklist PL1 and the oIdiomas data object to the database and then calls
' sMostraTela, which fills the text boxes. The level is chosen through the picklist, and its
' answer arrives in PL1_Change. Toolbar clicks handle saving, cancelling and closing, and
' CV_colRetorno tells the caller whether a save succeeded.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class f77IdiomasEdita
    Inherits VBLibrary.VB6Form
    Dim oIdiomas As New o76CVIdiomas
    Dim lfLoading As Boolean 'indica que está no Load
    ''' <summary>
    ''' Set to 1 by sMostraTela when preparing an insert and to 0 after a read or a successful save.
    ''' It is passed to Salva, and Cancel checks it.
    ''' </summary>
    Dim liModoEdicao As Short

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000})
        MyBase.ObjectIsInitializing = False
    End Sub
	
	''' <summary>
	''' Opens the picklist for the pressed button. The hourglass set here is reset in PL1_Change or
	''' PL1_TrapError, not in this method. The control array holds only index 0, which lists
	''' language levels.
	''' </summary>
	Private Sub cmdPList_Click(ByRef Index As Short)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
																							
        PL1.Indice = Index
								
        PL1.Tipo = 1
										
        Select Case Index
            Case 0
                PL1.Sql = "NVLIDIOM"
                PL1.Titulo = "Níveis do Idioma"
        End Select
				
        PL1.Ativa()
	End Sub
	
	
	''' <summary>
	''' Errors jump to Trata_Erro, which shows them and resumes at TrataSaida so the pointer is
	''' restored.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
  On Error GoTo Trata_Erro
								
        Select Case button.Key
				
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
					
            Case "CANCELA"
                Call CRTBAR1.CR_SetBarra("00022")
                
                ' During an insert nothing has been saved yet, so the form closes and reports no
                ' change. Otherwise the stored record is reloaded from CV_colNroSeq, discarding
                ' the edits.
                If liModoEdicao = 1 Then
                    CV_colRetorno = False
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    txNroSeq.Text = CV_colNroSeq
                    Call sMostraTela(0)
                End If
                

            Case "SALVA"
                Dim nMensagem As Short
                '-
                If Trim(txNivel.Text) = "" Then
                    ' "Uma crítica!"
                    nMensagem = 24
                    Call CR77Lib.oErr.CR_Msg(nMensagem, vbInformation, "Crítica")
                    ' Focus goes to the picklist button that fills the level.
                    cmdPList(0).SetFocus()
                    Exit Sub
                End If
					
                '-
                If Trim(txIdioma.Text) = "" Then
                    ' "Uma crítica!"
                    nMensagem = 24
                    Call CR77Lib.oErr.CR_Msg(nMensagem, vbInformation, "Crítica")
                    txIdioma.SetFocus()
                    Exit Sub
                End If
											
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
											
                With oIdiomas
                    .CodPessoa = CV_colCodPessoa
                    .NroSequencial = txNroSeq.Text
                    .Nivel = txNivel.Text
                    .Idioma = txIdioma.Text
                    'pega o status do BuscaChave
                    nMensagem = .BuscaChave
                    'inclui/atualiza os dados
                    Call .Salva(liModoEdicao)
                    ' Return codes up to 2 count as success. Larger ones are message numbers
                    ' passed to CR_Msg, and the form stays in its current mode. On success the
                    ' mode goes back to 0, so a later Cancel reloads the record instead of
                    ' closing, and toolbar button 7 is clicked from code.
                    If .Retorno > 2 Then
                        Call CR77Lib.oErr.CR_Msg(.Retorno, vbCritical, "Salva")
                    Else
                        Call CR77Lib.oAudit.CR_Registra("Currículo/Idioma/Edita/Matr.:" & CV_colNroMatric & "/Seq.:" & txNroSeq.Text)
                        CV_colRetorno = True
                        liModoEdicao = 0
                        Call CRTBAR1.CR_ClicaBotao(7)
                    End If
                End With
					
        End Select
TrataSaida: 
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

 ' - Tratamento de Erros
Trata_Erro:     ' - Erro
 Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
 Resume TrataSaida
	End Sub
	
	
	''' <summary>
	''' pOper 1 prepares a blank insert. Any other value reads the record numbered in txNroSeq for
	''' the current person, so callers must set txNroSeq first, as Form_Load and Cancel do.
	''' </summary>
	Private Sub sMostraTela(ByRef pOper As Short)
   On Error GoTo Trata_Erro
								
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Dim liProxReg As Short
        Select Case pOper
            Case 1 ' incluir registro
                liProxReg = oIdiomas.BuscaProxRegistro(CV_colCodPessoa)
							
                ' A result of -1 is treated as failure: toolbar button 1 is clicked and the fields
                ' are left as they are.
                If liProxReg = -1 Then
                    Call CRTBAR1.CR_ClicaBotao(1)
                    Exit Sub
                Else
                    liModoEdicao = 1 ' pois so chega aqui qdo incluindo
                    Call CRTBAR1.CR_SetBarra("00021")
															
                    ' lfLoading stays True until TrataSaida so that clearing the boxes does not
                    ' fire the toolbar update in the Change handlers. For example, a next free
                    ' number of 4 puts 4 in both txNroSeq and CV_colNroSeq.
                    lfLoading = True
                    txNroSeq.Text = liProxReg
                    CV_colNroSeq = liProxReg
                    txNivel.Text = ""
                    lblNivel.Caption = ""
                    txIdioma.Text = ""
                End If
            Case Else ' ler registro
                lfLoading = True
															
                With oIdiomas
                    .CodPessoa = CV_colCodPessoa
                    .NroSequencial = txNroSeq.Text
                    .TotalSet = False
                    .MontaSet()
                    ' Fields are filled only when Retorno is 0. Any other result leaves the boxes
                    ' unchanged and shows no message.
                    If .Retorno = 0 Then
                        txIdioma.Text = .Idioma
                        txNivel.Text = .Nivel
                        ' The description comes from the same NVLIDIOM table that the picklist
                        ' lists.
                        lblNivel.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NVLIDIOM", VBLibrary.VB6SpecialMethods.ByVal6(.Nivel))
                        liModoEdicao = 0
                        Call CRTBAR1.CR_SetBarra("00022")
                    End If
                End With
        End Select
	
TrataSaida: 
        ' Both the normal path and the error path end here, which clears lfLoading.
        lfLoading = False
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Trata_Erro: 
        liProxReg = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Resume TrataSaida
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
								
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("00021")
									
        CV_colRetorno = False
								
        lblNivel.Caption = ""
								
        ' PL1 and oIdiomas both receive a connection and database class before sMostraTela runs,
        ' because sMostraTela queries oIdiomas.
        With PL1
            .DBClasse = HSIS.BDClasse
            '- Atribui uma conexão com o Banco
            Call SetaConexao(.DBConexao)
        End With
									
        With oIdiomas
            '- Atribui uma conexão com o Banco
            Call SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With
				
        ' An operation value of 1 opens the form for insertion, and any other value loads the
        ' existing record.
        If CV_colOperacao = 1 Then 'incluir
            Call sMostraTela(1)
        Else
            txNroSeq.Text = CV_colNroSeq
            Call sMostraTela(0)
        End If
	End Sub
	
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
 ' Errors are ignored so that releasing oIdiomas cannot interrupt closing.
 On Error Resume Next
        '- Destrói objetos instânciados
        oIdiomas = Nothing
	End Sub
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
								
        ' When Status is False the fields stay unchanged and only the pointer is restored. On
        ' success, index 0 copies the code and description, and setting txNivel fires
        ' txNivel_Change, which updates the toolbar.
        If Status = False Then
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Else
            Select Case Indice
                Case 0
                    txNivel.Text = PL1.Retorno1
                    lblNivel.Caption = PL1.Retorno2
            End Select
            MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        End If
	End Sub
	
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Picklist", Tipo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	Private Sub txNivel_Change() Handles txNivel.Change
        ' User edits in either field set the same toolbar state. Programmatic fills done while
        ' lfLoading is True are skipped.
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
	End Sub
	
	
	Private Sub txIdioma_Change() Handles txIdioma.Change
        If Not lfLoading Then
            Call CRTBAR1.CR_SetBarra("00011")
        End If
	End Sub
End Class
