' A form that gathers settings for importing TXT files (person type, branch, selection process,
' source folder, error mode and section checkboxes), checks the required ones, and hands them to
' an o77CVImportaTXT object that runs the import. The person type comes from a combo filled at
' load from TIPO_PESSOA; clicking an entry looks up its grouping, nature and registration type
' through oTipoPessoa. The branch arrives through CRFILIAL1's Resposta event and the process
' through the PL1 pick list. The importer's Progresso and Status events drive the progress window
' and final messages, and CR77Lib.I_ProcGeracaoAtivo is raised on load and lowered on unload.
Imports CR77Lib
Imports CR77LibLogin
Imports CR77LibConfig
Imports VBLibrary

Partial Friend Class f77ImportacaoTXT
	Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Declared WithEvents so oImp_Status and oImp_Progresso receive the importer's events; a new
    ''' instance is created for each import run.
    ''' </summary>
    Private WithEvents oImp As o77CVImportaTXT
    ''' <summary>
    ''' Stays empty until a combo item containing a hyphen is clicked, and cmdImporta_Click refuses
    ''' to run while it is empty.
    ''' </summary>
    Private sTipoPessoa As String = ""
    Private sCodAgrupMatr As String = ""

    ''' <summary>
    ''' These two are only overwritten when the oTipoPessoa lookup returns 0, so a failed lookup
    ''' leaves the previous person type's values in place.
    ''' </summary>
    Private iNatPessoa As Short
    Private iTipoCadastro As Short
    ''' <summary>
    ''' Zero means no branch chosen; cmdImporta_Click treats 0 as missing.
    ''' </summary>
    Private iNroFilial As Short

    Private Sub cbTipoPessoa_Click() Handles cbTipoPessoa.Click
        Dim objTipoPessoa As oTipoPessoa

        objTipoPessoa = New oTipoPessoa

        objTipoPessoa.BD = CR77LibLogin.HSIS.BDConexao

        ' Items are built as "code-denominação" by sCarregaTipoPessoa, so the code is the trimmed
        ' text before the first hyphen, e.g. "03-Candidato" gives "03"; items without a hyphen
        ' change nothing.
        If InStr(cbTipoPessoa.List(cbTipoPessoa.ListIndex), "-") > 0 Then

            sTipoPessoa = Trim(Strings.Left(cbTipoPessoa.List(cbTipoPessoa.ListIndex), InStr(cbTipoPessoa.List(cbTipoPessoa.ListIndex), "-") - 1))

            objTipoPessoa.SetTotal = False
            objTipoPessoa.CodTipoPessoa = sTipoPessoa
            objTipoPessoa.MontaSet()

            If objTipoPessoa.Retorno = 0 Then
                sCodAgrupMatr = objTipoPessoa.CodAgrupMatr

                iNatPessoa = objTipoPessoa.TipoFisJur
                iTipoCadastro = objTipoPessoa.PesFisCadastro
                ' A nature of 2 forces registration type 2, overriding whatever PesFisCadastro
                ' returned.
                If iNatPessoa = 2 Then
                    iTipoCadastro = 2
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each click sets the box back to checked, so the user can never clear these three sections.
    ''' </summary>
    Private Sub ChkDadosCandidato_Click() Handles ChkDadosCandidato.Click
        ChkDadosCandidato.Value = VBRUN.CheckBoxConstants.vbChecked
    End Sub

    Private Sub ChkDadosPessoais_Click() Handles ChkDadosPessoais.Click
        ChkDadosPessoais.Value = VBRUN.CheckBoxConstants.vbChecked
    End Sub

    Private Sub ChkPessoaFisica_Click() Handles ChkPessoaFisica.Click
        ChkPessoaFisica.Value = VBRUN.CheckBoxConstants.vbChecked
    End Sub

    Private Sub CmdBusca_Click() Handles CmdBusca.Click
        On Error GoTo L1
        Dim lRetErro As Short

        With CR77LibConfig.oCmdDialog
            ' With CancelError on, cancelling the dialog raises error 32755, which L1 turns into a
            ' silent exit.
            .CancelError = True
            .DialogTitle = "Selecione Diretório Origem"
            .Filter = "*.TXT | *.TXT"
            .InitDir = HSIS.DiretorioTemp
            .Action = 1
            ' The folder is the full path with the file title cut off, as chosen, e.g. "C:\Temp\a.txt"
            ' and "a.txt" give "C:\Temp\".
            TxtDir.Text = Mid(.FileName, 1, InStr(.FileName, .FileTitle) - 1)
        End With
L0:
        Exit Sub
L1:
        If Err.Number = 32755 Then
            Resume L0
        End If
        ' Any other error goes to CR_TrataErros; a return of 5 resumes at the statement after the
        ' failing one, anything else leaves the Sub.
        lRetErro = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Sub: CmdBusca_Click")
        If lRetErro = 5 Then
            Resume Next
        End If
        Resume L0
    End Sub

    Private Sub cmdPList_Click() Handles cmdPList.Click

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Indice = 0
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crTipoTitulo
        PL1.Titulo = "Processos Seletivos"
        PL1.Campo1 = "pslCodProcSeletivo"
        PL1.Campo2 = "pslDenominacao"
        PL1.Campo3 = "pslDataInicio"
        PL1.Campo4 = "pslCodEmpresa"
        PL1.TituloCol3 = "Data Início"
        PL1.TituloCol4 = "Empresa"
        PL1.Sql = "RES_PROC_SELETIVO"

        ' Unchecked gives code and alphabetical orderings; checked replaces only the code ordering
        ' with start date and leaves SqlOrdAlfa untouched.
        If chkOrdData.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            PL1.SqlOrdCod = "ORDER BY pslCodProcSeletivo ASC"
            PL1.SqlOrdAlfa = "ORDER BY pslDenominacao ASC"
        Else
            PL1.SqlOrdCod = "ORDER BY pslDataInicio ASC"
        End If
        PL1.Ativa()
    End Sub

    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        Dim iRetErro As Short

        iRetErro = oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, OndeOcorreu, Tipo)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A negative answer resets the branch to 0, which blocks the import until a branch is chosen
    ''' again.
    ''' </summary>
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        If pModo = True Then
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        ' Only "SAI" is acted on; it exits without restoring the cursor because the form is
        ' unloading, while other keys fall through to L0.
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
        End Select
L0:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' Not bound with Handles; the constructor attaches it with AddHandler.
    ''' </summary>
    Private Sub cmdImporta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim iRetErro As Short

        On Error GoTo TrataErro

        ' Person type, branch and folder are required in that order; the process code is passed on
        ' even when blank.
        If sTipoPessoa = "" Then
            VB6Methods.MsgBox6("Selecione o Tipo de Pessoa!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        If iNroFilial = 0 Then
            VB6Methods.MsgBox6("Selecione a Filial!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        If Trim(TxtDir.Text) = "" Then
            VB6Methods.MsgBox6("Informe o diretório dos arquivos!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' Disabled to stop a second run while this one is in progress; TrataSaida re-enables it on
        ' both success and error.
        cmdImporta.Enabled = False
        oImp = New o77CVImportaTXT
        With oImp
            .DBConexao = HSIS.BDConexao
            .DBClasse = HSIS.BDClasse
            .CodEmpresa = HSIS.CodEmpresa
            .CdCustom = HSIS.CustomID
            .CodProcessoSeletivo = txCdProcesso.Text
            .NroFilial = iNroFilial
            .NroFilialChave = iNroFilial
            .NroEstacao = HSIS.NroEstacao
            ' Checkbox Value settings are handed over as they stand, so the importer receives the
            ' checkbox state values rather than Booleans.
            .DesprezaMapa = chkCargos.Value
            .Reprocessa = chkReprocessa.Value
            .TipoPessoa = sTipoPessoa
            .CodAgrupMatr = sCodAgrupMatr
            .NaturezaPessoa = iNatPessoa
            .TipoCadastro = iTipoCadastro
            ' 1 is "Despreza e continua na próxima ocorrência", 0 "Interrompe o processo".
            .TratamentoErro = If(optErro(1).Value, 1, 0)
            .DirTemp = HSIS.DiretorioTemp
            .DSN = HSIS.BDDSN
            .DirArqs = TxtDir.Text
            .FormacaoEscolar = ChkFormacaoEscolar.Value
            .Curso = ChkCursos.Value
            .Experiencia = ChkExperiencia.Value
            .Referencia = ChkReferencia.Value
            .AInteresse = ChkAreaInteresse.Value
            .OutrasExp = ChkOutrasExp.Value
            .ConhecEsp = ChkConhecEsp.Value
            ' The importer reports back through its Progresso and Status events, handled further
            ' down this form.
            .Importa()
        End With

TrataSaida:
        ' Reached after a normal finish and after TrataErro, so the progress window is closed and
        ' the cursor restored either way.
        oProgresso.CR_Termina()
        cmdImporta.Enabled = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        ' After showing the error, Resume TrataSaida clears it and continues with the common
        ' cleanup.
        iRetErro = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Importação", 0)
        Resume TrataSaida
    End Sub

    ''' <summary>
    ''' A code of 0 shows the completion message; any other code goes to CR_ExibeErros with the
    ''' title supplied by the importer.
    ''' </summary>
    Private Sub oImp_Status(ByVal Codigo As Integer, ByVal Descricao As String, ByVal Titulo As String, ByVal Tipo As CRLib80.crEnumTipoErro) Handles oImp.Status
        Dim iRetErro As Short
        ' Code 0 is the end-of-import notice; any other code is the error that stopped it.
        If Codigo = 0 Then
            iRetErro = VB6Methods.MsgBox6("Importação concluída.", MsgBoxStyle.Information, Titulo)
        Else
            iRetErro = oErr.CR_ExibeErros(Codigo, Descricao, vbCritical, Titulo, 0)
        End If
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub CRTPES1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short)
        Dim iRetErro As Short

        iRetErro = oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, OndeOcorreu, Tipo)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Me.Top = 45
        Me.Left = 45
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000000")

        lblProcesso.Caption = ""
        ' Defaults the error mode to index 1, which cmdImporta_Click sends as TratamentoErro 1.
        optErro(1).Value = True

        sCarregaTipoPessoa()

        With CRFILIAL1
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_IncluiMsgSelecao = True
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.CR_Carrega_Angiliado
            .CR_UsrNivel = 0
            .CR_UsrNome = HSIS.UsrNome

            .CR_Carrega()
        End With

        ' Paired with the decrement in Form_Unload, so the counter reflects how many of these
        ' forms are open.
        CR77Lib.I_ProcGeracaoAtivo += 1

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors while releasing the importer are ignored so the counter decrement below still
        ' runs.
        On Error Resume Next

        CVImport.impCnx = Nothing
        oImp = Nothing

        CR77Lib.I_ProcGeracaoAtivo -= 1

    End Sub

    ''' <summary>
    ''' The progress text is "Total/Cont", e.g. 200 and 15 give "200/15"; the return of
    ''' CR_SetProgresso goes back through Cancela so the progress window can ask the importer to
    ''' stop.
    ''' </summary>
    Private Sub oImp_Progresso(ByVal Total As Integer, ByVal Cont As Integer, ByVal GFlood As Short, ByVal Flood As Short, ByRef Cancela As Boolean) Handles oImp.Progresso
        oProgresso.CR_iAtivaGlobal = GFlood
        Cancela = oProgresso.CR_SetProgresso(Total & "/" & Cont, Flood)
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' A False status clears the process code and label, so a cleared pick list leaves no stale
        ' process behind.
        If Status = False Then
            txCdProcesso.Text = ""
            Me.lblProcesso.Caption = ""
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        ' Only index 0 is handled, matching the PL1.Indice = 0 set in cmdPList_Click.
        Select Case Indice
            Case 0
                txCdProcesso.Text = PL1.Retorno1
                lblProcesso.Caption = PL1.Retorno2
        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' When TIPO_PESSOA has a tppImpCurriculo column and at least one row has it set to 1, only
    ''' those rows are listed; otherwise every row is listed. On Error Resume Next means any failure
    ''' just leaves the combo shorter or empty.
    ''' </summary>
    Private Function sCarregaTipoPessoa() As String
        On Error Resume Next
        Dim sSql As String = ""
        Dim iCont As Short
        Dim rs As ADODB.Recordset

        If Not oModObj.CR_f77ExisteColunaTabela("TIPO_PESSOA", "tppImpCurriculo") Then
            sSql = "SELECT * FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa ASC"
        Else
            sSql = "SELECT COUNT(tppCodTipoPessoa) AS TotReg FROM TIPO_PESSOA"
            sSql = (sSql & " WHERE TIPO_PESSOA.tppImpCurriculo = 1")
            rs = HSIS.BDConexao.Execute(sSql, , 0)
            If rs("TotReg").Value <> 0 Then
                sSql = "SELECT * FROM TIPO_PESSOA WHERE tppImpCurriculo = 1 ORDER BY tppCodTipoPessoa ASC"
            Else
                sSql = "SELECT * FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa ASC"
            End If
            rs.Close()
            rs = Nothing
        End If

        rs = HSIS.BDConexao.Execute(sSql, , 0)

        iCont = 0
        ' An empty result adds nothing and sets no ListIndex; otherwise the first item is
        ' selected.
        If Not rs Is Nothing AndAlso Not rs.EOF Then
            Do Until rs.EOF
                cbTipoPessoa.AddItem(rs("tppCodTipoPessoa").Value & "-" & rs("tppDenominacao").Value)
                iCont = iCont + 1
                rs.MoveNext()
            Loop
            cbTipoPessoa.ListIndex = 0
        End If

        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        ' Wires the import button here because cmdImporta_Click has no Handles clause.
        AddHandler cmdImporta.Click, AddressOf cmdImporta_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optErro = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optErro_001, optErro_000})
        Me.ObjectIsInitializing = False
    End Sub

End Class
