' Maintains a list of selectable positions, each with its own code and name and linked to one
' internal position of the current company. A tree view lists every record. Clicking a record
' loads it into the edit frame, and the toolbar drives include, edit, delete, save and cancel. The
' pick list fills in the linked internal position. All data access goes through the one
' `o76CVCargoSelecao` object created at load: its properties are set before a call, and `Retorno`
' is read afterwards, with 0 meaning success. Two flags are shared across handlers: `liModoEdicao`
' holds the edit mode, and `lfLoading` holds back the pending-change reaction.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6
Imports VBLibrary.VBRUN
Imports VBLibrary.MSComctlLib
Imports VBLibrary.StdLib
Imports VBLibrary.VBControlExtender
Imports VBLibrary.VBCore
Imports VBLibrary.DataObjects
Imports VBLibrary.ImageList
Imports VBLibrary.CollectionsHelper
Imports CRRelMgr80
Imports CRSelFilial80
Imports CRToolBar80
Imports CRPLst80
Imports CRCadPes80
Imports CRTPes80
Imports CRLib80
Imports CRProg80
Friend Class f76CargoParaSelecao
    Inherits VB6Form
	''' <summary>
	''' Shared data object. `Form_Load` must create it before `sCarregaCargos` runs, because every
	''' operation reuses it.
	''' </summary>
	Private oCrgPub as o76CVCargoSelecao
	''' <summary>
	''' Set to 0 by `sLimpaTela` and to 1 by INCLUI. It is passed to `Salva`, and 1 selects "Inclui"
	''' in the audit text while any other value gives "Edita".
	''' </summary>
	Private liModoEdicao as Short
	''' <summary>
	''' True only while `sBuscaCargo` copies a record into the text boxes, so the Change handlers do
	''' not treat that copy as a user edit.
	''' </summary>
	Private lfLoading as Boolean
	''' <summary>
	''' Privilege string read once at load. It is checked with operation 2 for include and save, 3
	''' for delete and 4 for print.
	''' </summary>
	Private lsUsrPrivInd as String = ""
	
	''' <summary>
	''' The pointer set to hourglass here is restored only in `PL1_Change` or `PL1_TrapError`, after
	''' `Ativa` opens the list.
	''' </summary>
	Private Sub cmdPLst_Click() Handles cmdPlst.Click

		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = crEnumTipoPickList.crPlstSimples 'CRPLST_SIMPLES
        PL1.Titulo = "Cargos"
        PL1.Campo1 = "CodCargo"
        PL1.Campo2 = "Denominacao"
		' Only enabled positions (`Habilitado`=0) of the company in `CR77Lib.P_EmpCargo` are
		' offered.
		PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"
		' Numeric codes are ordered by numeric conversion so that "2" comes before "10". The SQL
		' function depends on the database class: 0 uses `Val`, 1 and unknown classes use
		' `TO_NUMBER`, and 2 to 4 use `Cast`.
		If CR77Lib.oModObj.CR_f76CodCargoNumerico() Then
			If (CR77LibLogin.HSIS.BDClasse = 0) Then
				PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
			ElseIf (CR77LibLogin.HSIS.BDClasse = 1) Then
				PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
			ElseIf (CR77LibLogin.HSIS.BDClasse = 2) Or (CR77LibLogin.HSIS.BDClasse = 3) Or (CR77LibLogin.HSIS.BDClasse = 4) Then
				PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
			Else
				PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
			End If
		Else
			PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
		End If
		PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
		PL1.Ativa()
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Me.Top = 45
		Me.Left = 45
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("1022200")
		
		lsUsrPrivInd = A_CCrl.CV_sPrivilegioMapCargos
		
		lblCargo.Caption = ""

		oCrgPub = new o76CVCargoSelecao

        With oCrgPub
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With
            
		' Module 5 gets its own help topic, and every other module shares the second one.
		If CR77LibLogin.HSIS.NroModulo = 5 Then
			Me.HelpContextID = 50204000
		Else
			Me.HelpContextID = 100301000
		End If
		
		sCarregaCargos()

		CR77Lib.oAudit.CR_Registra("Cargos Selecionáveis")

	End Sub
	
	''' <summary>
	''' Resets the edit frame to its idle state and mode 0. It does not change the toolbar, so
	''' callers set the bar themselves.
	''' </summary>
	Private Sub sLimpaTela()
		Me.txCodPublico.Text = ""
		Me.txDenominacao.Text = ""
		Me.txCodCargo.Text = ""
		Me.lblCargo.Caption = ""
		Me.frEdicao.Caption = "<>"
		Me.frEdicao.Enabled = False
		liModoEdicao = 0
	End Sub
	
	''' <summary>
	''' Loads the record whose code is in `txCodPublico`. Because of `On Error Resume Next`, a
	''' failed read still switches the frame to "Edição" and locks the code box. When `Retorno` is
	''' not 0, the boxes keep their earlier values.
	''' </summary>
	Private Sub sBuscaCargo()
        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		lfLoading = True
        With oCrgPub
            .CodCargoSelecao = Me.txCodPublico.Text
            ' False fetches the single record for `CodCargoSelecao`. `sCarregaCargos` uses True to
            ' walk all records.
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                Me.txDenominacao.Text = .Denominacao
                Me.txCodCargo.Text = .CodCargo
                Me.lblCargo.Caption = .DenominCargo
            End If
        End With
        Me.frEdicao.Caption = "Edição"
		Me.txCodPublico.Enabled = False
		lfLoading = False
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Rebuilds the tree from scratch, with a root node and one child per record read through
	''' `MontaSet`/`LeProximo`, until `Retorno` is no longer 0.
	''' </summary>
	Private Sub sCarregaCargos()
		On Error GoTo L1
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Dim oNode As VB6Node
		sLimpaTela()
        With Me.TVCargos
            .Nodes.Clear()
            .Indentation = 2
            .Style = TreeStyleConstants.tvwTreelinesPlusMinusPictureText
            .ImageList = Me.ImageList1
            .LabelEdit = LabelEditConstants.tvwManual
            ' The children below attach to this node through its key "Root", using relationship 4
            ' (child).
            oNode = .Nodes.Add(Nothing, 2, "Root", "Cargos Externos", 0, 0)
		End With
        oNode.Expanded = True
        oNode.Image = 2

        With oCrgPub
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                ' The key is prefixed with "S" so it is never a plain number; code 15 gives key
                ' "S15". A repeated code would raise an error that is handled at L1.
                oNode = Me.TVCargos.Nodes.Add("Root", 4, "S" & .CodCargoSelecao, .CodCargoSelecao & " - " & .Denominacao, 0, 0)
                ' `Tag` keeps the bare code, which `TVCargos_NodeClick` copies into
                ' `txCodPublico`.
                oNode.Tag = .CodCargoSelecao
                oNode.Expanded = True
                oNode.Image = 1
                .LeProximo()
            Loop
        End With
        ' Item 1 is the root, so item 2 is the first record, and it is selected only when at least
        ' one record was loaded.
        If Me.TVCargos.Nodes.Count > 1 Then Me.TVCargos.SelectedItem = Me.TVCargos.Nodes.Item(2)
        Me.TVCargos.SetFocus()
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        ' Shows the error, then resumes at L0 so the pointer is restored. The tree may be left
        ' partly filled.
        Dim r As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Montagem da Lista", 0)
        Resume L0
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Button 6 is enabled only after an edit. The prompt appears on close, and Yes cancels the
		' close and triggers the save instead.
		If CRTBAR1.CR_BotaoAtivo(6) Then
            If CR77Lib.oErr.CR_ExibeErros(1, "", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmação", 1) = MsgBoxResult.Yes Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(6)	'Salva
            End If
        End If
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		oCrgPub = Nothing
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' `Status` is False when nothing was chosen, and then the boxes are left unchanged.
		If Status Then
			Me.txCodCargo.Text = CStr(PL1.Retorno1)
			Me.lblCargo.Caption = CStr(PL1.Retorno2)
		End If
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Dim r As Short
		r = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, MsgBoxStyle.Critical, "Lista Cargos da Empresa", Tipo)
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Dispatches on the button key. Any runtime error jumps to L14, which restores the pointer and
	''' shows the message.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L14
        Dim lErro As Short
        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then Exit Sub
                sLimpaTela()
                Me.frEdicao.Enabled = True
                Me.frEdicao.Caption = "Inclusão"
                Me.txCodPublico.Enabled = True
                Me.cmdPlst.Enabled = True
                Me.txCodPublico.SetFocus()
                liModoEdicao = 1
                CRTBAR1.CR_SetBarra("2021100")
            Case "EDITA"
                sBuscaCargo()
                Me.frEdicao.Enabled = True
                CRTBAR1.CR_SetBarra("2012100")
                Me.cmdPlst.Enabled = False
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 3, 0) Then Exit Sub
                ' `DefaultButton2` makes No the default answer, and No aborts the deletion.
                If CR77Lib.oErr.CR_ExibeErros(12, "", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação", 1) = MsgBoxResult.No Then Exit Sub
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oCrgPub
                    .CodCargoSelecao = Me.txCodPublico.Text
                    .Exclui()
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cargos Públicos WEB/Exclui/Código: " & Me.txCodPublico.Text)
                        sLimpaTela()
                        sCarregaCargos()
                        ' After a successful delete, the form clears, reloads the tree and presses
                        ' the same button 7 that a root-node click presses.
                        CRTBAR1.CR_ClicaBotao(7)
                    End If
                End With
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 2, 0) Then Exit Sub
                ' Checks run in order (own code, name, linked internal code). The first empty
                ' field shows its message and gets focus, and nothing is saved.
                If Trim(Me.txCodPublico.Text) = "" Then
                    lErro = CR77Lib.oErr.CR_ExibeErros(579, "", vbCritical, "Crítica", 1)
                    Me.txCodPublico.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txDenominacao.Text) = "" Then
                    lErro = CR77Lib.oErr.CR_ExibeErros(580, "", vbCritical, "Crítica", 1)
                    Me.txDenominacao.SetFocus()
                    Exit Sub
                End If
                If Trim(Me.txCodCargo.Text) = "" Then
                    lErro = CR77Lib.oErr.CR_ExibeErros(446, "", vbCritical, "Crítica", 1)
                    Me.cmdPlst.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oCrgPub
                    .CodCargoSelecao = Me.txCodPublico.Text
                    .Denominacao = Me.txDenominacao.Text
                    ' The company always comes from `CR77Lib.P_EmpCargo`, the same value that
                    ' filters the pick list.
                    .CodEmpresa = CR77Lib.P_EmpCargo
                    .CodCargo = Me.txCodCargo.Text
                    Dim lResp As Short = CShort(.BuscaChave())
                    ' `liModoEdicao` tells `Salva` whether to insert or update, and a nonzero
                    ' `Retorno` leaves the entered values on screen.
                    .Salva(liModoEdicao)
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Cargos Públicos WEB/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Código: " & Me.txCodPublico.Text)
                        sLimpaTela()
                        sCarregaCargos()
                        CRTBAR1.CR_ClicaBotao(7)
                    End If
                End With
                Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
            Case "CANCELA"
                sLimpaTela()
                Me.frEdicao.Enabled = False
                Me.frEdicao.Caption = "<>"
                CRTBAR1.CR_SetBarra("1022200")
            Case "IMPRIME"
                If CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, 4, 0) Then Exit Sub
        End Select
		
        Exit Sub
L14:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Dim r As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
    End Sub
		
	'TVCargos
	Private Sub TVCargos_NodeClick(ByVal Node As VB6Node) Handles TVCargos.NodeClick
		' Only the root has no parent. Clicking a record puts its code in `txCodPublico` and
		' presses button 4.
		If Node.Parent Is Nothing Then
            CRTBAR1.CR_ClicaBotao(7)
        Else
            Me.txCodPublico.Text = CStr(Node.Tag)
            CRTBAR1.CR_ClicaBotao(4)
        End If
	End Sub
	
	Private Sub txCodCargo_Change() Handles txCodCargo.Change
		' Any user edit enables buttons 6 and 7, which is what `Form_QueryUnload` relies on to
		' detect unsaved changes.
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(6, 1)
			CRTBAR1.CR_SetBotao(7, 1)
		End If
	End Sub
	
	Private Sub txDenominacao_Change() Handles txDenominacao.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(6, 1)
			CRTBAR1.CR_SetBotao(7, 1)
		End If
	End Sub
	
End Class
