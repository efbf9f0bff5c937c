' Edits one area-of-interest entry in a person's curriculum, either starting a new entry under the
' next free sequence number or loading an existing one, and saves it through the o76CVInteresse
' object. Form_Load sets up the database connections for the picklist PL1 and oAreaInt, then
' chooses create or load based on CV_colOperacao. Edits to the text boxes switch the toolbar into
' its changed state unless lfLoading is set. The toolbar's save button copies the fields into
' oAreaInt and saves, and cancel either closes the form or reloads the record. Picklist choices
' come back through PL1_Change, keyed by the index set in cmdPList_Click, and the person, sequence
' and result are shared with the caller through the CV_col globals.
Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic

Friend Class f77InteresseEdita
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Used for both loading and saving; Form_Load gives it its connection and database class
    ''' before any other call is made on it.
    ''' </summary>
    Private oAreaInt As o76CVInteresse = New o76CVInteresse()
    ''' <summary>
    ''' True while fields are filled by code, so the Change handlers don't mark the form as edited.
    ''' </summary>
    Private lfLoading As Boolean

    ''' <summary>
    ''' 1 while a new entry is being created, and 0 once an existing entry is loaded or saved; it is
    ''' passed to Salva and decides what Cancel does.
    ''' </summary>
    Private liModoEdicao As Short

    ''' <summary>
    ''' Index 0 opens a one-column area list and index 1 a two-column position list for company
    ''' P_EmpCargo; PL1.Indice lets PL1_Change know which field to fill.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.Indice = Index
        Select Case Index
            Case 0 ' AREAS
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPListUmaColuna
                PL1.Sql = "AREA"
                PL1.Titulo = "Áreas de Cursos"
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPListDuasColunas
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                ' Single quotes in the company code are doubled so the value stays inside the SQL
                ' literal.
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(P_EmpCargo, "'", "''") & "' AND Habilitado=0"
                ' With numeric position codes, sorting by a numeric cast puts "10" after "9"
                ' instead of after "1"; the cast syntax is picked from HSIS.BDClasse, and unlisted
                ' classes use TO_NUMBER.
                If oModObj.CR_f76CodCargoNumerico() Then
                    If HSIS.BDClasse = 0 Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 1 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    ElseIf HSIS.BDClasse = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
        End Select
        PL1.Ativa()
    End Sub
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error is shown as a message, then control jumps to reset the cursor.
        On Error GoTo Erro_CRTBAR1_Change
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")
                ' For a new entry, cancelling closes the form with CV_colRetorno False; for an
                ' existing one, the stored values are reloaded and the edits are discarded.
                If liModoEdicao = 1 Then
                    CV_colRetorno = False
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    txNroSeq.Text = CStr(CV_colNroSeq)
                    sMostraTela()
                End If
            Case "SALVA"
                ' An area is required; without one, message 24 is shown and nothing is saved.
                If Trim(txArea.Text) = "" Then
                    oErr.CR_Msg(24, 16, "Crítica")
                Else
                    With oAreaInt
                        .CodPessoa = CV_colCodPessoa
                        .NroSequencial = CShort(txNroSeq.Text)
                        .CodArea = txArea.Text
                        .CargoInteresse = txCargoInteresse.Text
                        ' The position's company is stored only when a position code is filled in,
                        ' otherwise it is left empty.
                        If Trim(txCargo.Text) <> "" Then
                            .CodEmpresaCargo = P_EmpCargo
                        Else
                            .CodEmpresaCargo = ""
                        End If

                        .CodCargo = txCargo.Text
                        .Observacao = txObservacao.Text

                        ' BuscaChave runs before Salva, and Salva receives the current mode, which
                        ' is 1 for a new entry.
                        .BuscaChave()
                        .Salva(liModoEdicao)
                        ' On success the change is audited, the mode drops to 0 and the caller is
                        ' flagged; the cancel click then takes the reload branch, showing the
                        ' saved record.
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Currículo/Área Interêsse/Edita/Matr.:" & CV_colNroMatric)
                            liModoEdicao = 0
                            CV_colRetorno = True
                            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancel)
                        End If
                    End With
                End If
        End Select
Fim_CRTBAR1_Change:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Erro_CRTBAR1_Change:
        oErr.CR_ExibeErros(Err().Number, Err.Description, 16, "Operação", 0)
        Resume Fim_CRTBAR1_Change
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("00021")
        CV_colRetorno = False

        lblArea.Caption = ""
        lblCargo.Caption = ""

        With PL1
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
        End With

        With oAreaInt
            Call SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        ' Operation 1 creates an entry: a return of -1 from BuscaProxRegistro closes the form, and
        ' the new number is kept in CV_colNroSeq so a later cancel can reload it.
        If CV_colOperacao = 1 Then

            Dim liNroSequencial As Short
            liNroSequencial = oAreaInt.BuscaProxRegistro(CV_colCodPessoa)
            If liNroSequencial = -1 Then
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Else
                ' Set so that clearing the fields doesn't switch the toolbar to its changed state.
                lfLoading = True
                liModoEdicao = 1
                txNroSeq.Text = CStr(liNroSequencial)
                CV_colNroSeq = liNroSequencial

                txCargoInteresse.Text = ""
                txArea.Text = ""
                txCargo.Text = ""
                txObservacao.Text = ""

                liModoEdicao = 1
                lfLoading = False
            End If
        Else
            txNroSeq.Text = CStr(CV_colNroSeq)
            sMostraTela()
        End If
    End Sub

    ''' <summary>
    ''' Loads the entry for CV_colCodPessoa and the number in txNroSeq through MontaSet; fields are
    ''' filled only when Retorno is 0, but the mode and toolbar are reset either way, and errors are
    ''' ignored.
    ''' </summary>
    Private Sub sMostraTela()

        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lfLoading = True

        With oAreaInt
            .CodPessoa = CV_colCodPessoa
            .NroSequencial = CShort(txNroSeq.Text)

            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then
                txNroSeq.Text = CStr(.NroSequencial)
                txArea.Text = .CodArea
                lblArea.Caption = .Denominacao
                txCargoInteresse.Text = .CargoInteresse
                txCargo.Text = .CodCargo
                ' The position name is looked up with P_EmpCargo, not with the stored
                ' CodEmpresaCargo.
                lblCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCargo.Text)
                txObservacao.Text = .Observacao
            End If
        End With

        liModoEdicao = 0
        CRTBAR1.CR_SetBarra("00022")
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' While Save is enabled, a reply of 6 (Yes) cancels the close and clicks Save instead.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSave) Then
            If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSave)
            End If
        End If
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oAreaInt = Nothing
    End Sub
    ''' <summary>
    ''' Only a confirmed choice (Status True) fills fields; the cursor is reset in either case.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            Select Case Indice
                Case 0 ' AREAS
                    txArea.Text = PL1.Retorno1
                    lblArea.Caption = PL1.Retorno2
                Case 1
                    txCargo.Text = PL1.Retorno1
                    lblCargo.Caption = PL1.Retorno2
            End Select
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    ''' <summary>
    ''' Picklist errors are shown under the "Picklist" title, and the cursor is reset here too.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub txArea_Change() Handles txArea.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
    Private Sub txCargo_Change() Handles txCargo.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
    ''' <summary>
    ''' The position picker and its label are enabled only while the position-of-interest text is
    ''' not blank; this check also runs during loading, so the controls match the loaded data.
    ''' </summary>
    Private Sub txCargoInteresse_Change() Handles txCargoInteresse.Change
        If Trim(txCargoInteresse.Text) = "" Then
            cmdPList(1).Enabled = False
            lblCargoEquival.Enabled = False
        Else
            cmdPList(1).Enabled = True
            lblCargoEquival.Enabled = True
        End If
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

End Class
