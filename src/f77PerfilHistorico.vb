' Shows and edits the history of one profile factor for one person, using a single o76CVPerfilHist
' object for every read and write. On load the grid is laid out and filled with the factor's
' history records. Clicking a row copies its degree, date and time into form fields and loads that
' record's observation into the text box. Saving and deleting reuse those stored key fields, so
' they depend on a row having been clicked first. The lfLoading flag keeps text changes made by
' code from switching the toolbar into its edited state.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6Methods
Friend Class f77PerfilHistorico
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' True while code fills the grid or the text box, so txObservacao_Change ignores those
    ''' changes.
    ''' </summary>
    Dim lfLoading As Boolean
    Dim lfModoEdicao As Short
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Shared by every method. Listing the history moves this object from record to record, so each
    ''' method sets all key properties again before calling it.
    ''' </summary>
    Dim oPerfilHist As New o76CVPerfilHist

    ''' <summary>
    ''' Key of the last clicked row, held as the text shown in grid columns 2 and 3; sExclui and
    ''' sSalva send it back unchanged.
    ''' </summary>
    Dim DataRegistro As Object
    Dim HoraRegistro As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Anything but Yes (6) at the confirmation leaves with nothing deleted. The audit entry is
    ''' written only when Retorno is 0. Resume Next skips failing statements, so the pointer is
    ''' still reset.
    ''' </summary>
    Private Sub sExclui()

        On Error Resume Next

        If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then
            Exit Sub
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oPerfilHist
            .CodPessoa = A_CCrl.CV_colCodPessoa
            .CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
            .CodFator = I_PERFIL.P_prfCodFator
            .OrdemGrau = I_PERFIL.P_prfNroGrau
            .DataRegistro = DataRegistro
            .HoraRegistro = HoraRegistro
            .Exclui()
            If .Retorno = 0 Then
                CR77Lib.oAudit.CR_Registra("Currículo/Perfil/Exclui/HistóricoMatr.:" & A_CCrl.CV_colNroMatric & "/Fator.:" & I_PERFIL.P_prfCodFator & " Data: " & DataRegistro & " Hora: " & HoraRegistro)
            End If
        End With

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Writes the observation under the key of the clicked row and audits only when Retorno is 0.
    ''' Failing statements are skipped under Resume Next.
    ''' </summary>
    Private Sub sSalva()

        On Error Resume Next

        Dim lfLocRegInc As Boolean

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With oPerfilHist

            .CodPessoa = A_CCrl.CV_colCodPessoa
            .CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
            .CodFator = I_PERFIL.P_prfCodFator
            .OrdemGrau = I_PERFIL.P_prfNroGrau
            .DataRegistro = DataRegistro
            .HoraRegistro = HoraRegistro
            ' The text is cut into four fields of 250 characters, so at most 1000 are kept. For
            ' example, 600 characters fill Observacao1 and Observacao2, put characters 501-600 in
            ' Observacao3, and leave Observacao4 empty.
            .Observacao1 = Mid(txObservacao.Text, 1, 250)
            .Observacao2 = Mid(txObservacao.Text, 251, 250)
            .Observacao3 = Mid(txObservacao.Text, 501, 250)
            .Observacao4 = Mid(txObservacao.Text, 751, 250)
            .CodUsuario = HSIS.UsrNome

            ' The result picks the Salva mode: 1 when BuscaChave returns False, 2 when it returns
            ' True. Both modes write the same audit text.
            lfLocRegInc = .BuscaChave()

            If Not lfLocRegInc Then

                .Salva(1)
                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Currículo/Perfil/Edita/HistóricoMatr.:" & A_CCrl.CV_colNroMatric & "/Fator.:" & I_PERFIL.P_prfCodFator & " Data: " & DataRegistro & " Hora: " & HoraRegistro)
                End If

            Else

                .Salva(2)
                If .Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Currículo/Perfil/Edita/HistóricoMatr.:" & A_CCrl.CV_colNroMatric & "/Fator.:" & I_PERFIL.P_prfCodFator & " Data: " & DataRegistro & " Hora: " & HoraRegistro)
                End If

            End If

        End With

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Refills the grid with every history record for the current person and factor. lfLoading
    ''' stays True while the text box is written.
    ''' </summary>
    Private Sub sMostraHistPerfil()

        On Error GoTo Trata_Erro

        Dim iLin As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        With grHistPerfil
            ' Cutting to 1 row drops the old data rows before resizing. The height sets the row
            ' count: a grid 2300 high gets 10 rows, the header plus 9 data rows.
            .Rows = 1
            .Rows = CInt(.Height / 230)
        End With

        lfLoading = True

        grHistPerfil.Rows = CInt(grHistPerfil.Height / 230)

        With oPerfilHist
            .CodPessoa = A_CCrl.CV_colCodPessoa
            .CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
            .CodFator = I_PERFIL.P_prfCodFator
            .OrdemGrau = I_PERFIL.P_prfNroGrau
            ' With TotalSet True, MontaSet opens every record for this person and factor. The loop
            ' runs while Retorno is 0, and LeProximo moves to the next record.
            .TotalSet = True
            .MontaSet()
            iLin = 1
            Do While .Retorno = 0

                grHistPerfil.Row = iLin

                grHistPerfil.Col = 0
                grHistPerfil.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grHistPerfil.Text = CStr(.OrdemGrau)

                grHistPerfil.Col = 1
                grHistPerfil.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grHistPerfil.Text = CR77Lib.oModObj.CR_f76GetDescrGrau(I_PERFIL.P_prfCodGrupoFator, I_PERFIL.P_prfCodFator, CStr(.OrdemGrau))

                grHistPerfil.Col = 2
                grHistPerfil.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grHistPerfil.Text = Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)

                grHistPerfil.Col = 3
                grHistPerfil.set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                grHistPerfil.Text = .HoraRegistro

                grHistPerfil.Col = 4
                grHistPerfil.set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grHistPerfil.Text = .CodUsuario

                grHistPerfil.Col = 5
                grHistPerfil.set_ColAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignLeftTop)
                grHistPerfil.Text = .CodAvaliador

                ' Overwritten on each pass, so the text box ends holding the last record listed.
                txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4

                iLin = iLin + 1

                ' Adds a row only when the next row would not fit. With 10 rows, filling row 9
                ' makes iLin 10, and Rows becomes 11.
                If iLin > grHistPerfil.Rows - 1 Then
                    grHistPerfil.Rows = iLin + 1
                End If

                .LeProximo()

            Loop


        End With

Sai:

        lfLoading = False

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' Reports the error, then Resume Sai clears lfLoading and resets the pointer.
Trata_Erro:

        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Mostra Histórico Perfil")

        Resume Sai

    End Sub

    ''' <summary>
    ''' Handles toolbar buttons by their Key. Any error is shown to the user instead of being
    ''' raised.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erros

        Select Case button.Key

            Case "SAI"

                Unload6(Me)
                Exit Sub

            Case "EXCLUI"

                ' Without the delete privilege, Cancel is pressed and nothing is deleted.
                If Not CR77Lib.CR_f76ChecaUsrPriv(A_CCrl.CV_sPrivilegioUsuario, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
                    Exit Select
                End If

                sExclui()

                ' Cancel is pressed after the delete attempt, whether or not it succeeded.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
            Case "SALVA"

                If Not CR77Lib.CR_f76ChecaUsrPriv(A_CCrl.CV_sPrivilegioUsuario, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
                Else
                    Call sSalva()
                End If



            ' Closes editing: disables the edit frame, clears the text and reloads the grid.
            Case "CANCELA"

                frEdicao.Enabled = False
                frEdicao.Caption = "<<não selecionado>>"
                txObservacao.Text = ""
                sMostraHistPerfil()
                CRTBAR1.CR_SetBarra("10222")

        End Select

Sai:

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erros:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    ''' <summary>
    ''' The connection and class are set on the data object before the first listing at the end of
    ''' this method.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("10222")

        stBar.Panels(1).Text = I_PERFIL.P_prfCodGrupoFator

        stBar.Panels(2).Text = I_PERFIL.P_prfCodFator & "-" & I_PERFIL.P_prfDenomFator

        SetaConexao(oPerfilHist.BDConexao)

        oPerfilHist.BDClasse = HSIS.BDClasse

        lfLoading = True

        ' Row 0 is the fixed header. Column 0 holds the degree number and column 1 its
        ' description, so both are headed "Grau".
        With grHistPerfil
            .Rows = CInt(.Height / 230)
            .Cols = 6
            .FixedRows = 1
            .FixedCols = 0
            .Row = 0
            .Col = 0
            .set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(0, 500)
            .Text = "Grau"
            .Col = 1
            .set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(1, 3000)
            .Text = "Grau"
            .Col = 2
            .set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(2, 1300)
            .Text = "Data Registro"
            .Col = 3
            .set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(3, 1300)
            .Text = "Hora Registro"
            .Col = 4
            .set_FixedAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(4, 1500)
            .Text = "Usuário"
            .Col = 5
            .set_FixedAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(5, 1500)
            .Text = "Avaliador"
        End With

        sMostraHistPerfil()

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' Asks only while a change is unsaved (Salvar enabled; Sair always is); Yes saves it.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBSALVAR) Then
            If CR77Lib.oErr.CR_Msg(1, 36, "Saída") = 6 Then
                ' Keeps the form open while the Save button is pressed.
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSALVAR)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the clicked row's record for editing and stores its key for sSalva and sExclui.
    ''' </summary>
    Private Sub grHistPerfil_Click() Handles grHistPerfil.Click

        On Error Resume Next

        lfLoading = True

        With grHistPerfil

            .Col = 0

            ' An empty degree cell marks a blank padding row, so the click only presses Cancel.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
                Exit Sub
            End If

            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

            I_PERFIL.P_prfNroGrau = CShort(.Text)

            .Col = 2
            ' The date is kept in the dd/mm/yyyy text form written by sMostraHistPerfil.
            DataRegistro = .Text

            .Col = 3
            HoraRegistro = .Text

            Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

            frEdicao.Enabled = True
            frEdicao.Caption = "Edição"

            With oPerfilHist
                .CodPessoa = A_CCrl.CV_colCodPessoa
                .CodGrupoFator = I_PERFIL.P_prfCodGrupoFator
                .CodFator = I_PERFIL.P_prfCodFator
                .OrdemGrau = I_PERFIL.P_prfNroGrau
                .DataRegistro = DataRegistro
                .HoraRegistro = HoraRegistro
                ' With TotalSet False, MontaSet fetches only the record matching the full key. The
                ' text stays empty unless Retorno is 0.
                .TotalSet = False
                .MontaSet()
                txObservacao.Text = ""
                If .Retorno = 0 Then
                    txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
                End If
            End With


            lfModoEdicao = 0
            CRTBAR1.CR_SetBarra("20121")
            lfLoading = False

            Me.MousePointer = VBRUN.MousePointerConstants.vbDefault

            ' Selects from the first to the last column, so the whole clicked row is highlighted.
            .Col = 0
            .ColSel = .Cols - 1

        End With

    End Sub

    ''' <summary>
    ''' Only edits typed by the user switch the toolbar to its edited state.
    ''' </summary>
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("20211")
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class
