' Holds the list-handling part of a report form. It fills a checked list from the SITUACAO table.
' It reacts to a company pick by loading the branch selector. It copies the chosen regional names
' into text boxes and enables or disables emission options by the chosen scope. It stores the area
' or lotação returned by the picklist. The module fields carry these choices between handlers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77EstatisticasEscolaridade
    Inherits VB6Form
    ''' <summary>
    ''' Set only in PL1_Change: sArea from picklist index 0 and sLotac from index 1, both taken from
    ''' PL1.Retorno1.
    ''' </summary>
    Dim sLotac As String = ""
    Dim sArea As String = ""
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Set only in lstEmpresas_Click from the selected list text, and left empty when that text has
    ''' no hyphen.
    ''' </summary>
    Private sCodEmp As String = ""
    Private sNomEmp As String = ""
    'Required by the Windows Form Designer
    Private Sub sCarregaSituacao(ByRef pLstSit As VB6CheckedListBox)
        Dim r_Situacao As ADODB.Recordset
        Dim nC As String = ""

        On Error GoTo Trata_Erro

        nC = "SELECT cadCodDetAssunto, cadDenominacao"
        nC += " FROM"
        nC += " SITUACAO"
        nC += " ORDER BY cadCodDetAssunto ASC"
        With CR77LibLogin.HSIS.BDConexao
            r_Situacao = .Execute(nC, , 0)
        End With
        pLstSit.Clear()
        While Not r_Situacao.EOF
            pLstSit.AddItem(r_Situacao.Fields("cadCodDetAssunto").Value & "-" & r_Situacao.Fields("cadDenominacao").Value)
            r_Situacao.MoveNext()
        End While
Fim:
        ' The handler jumps to Fim after most errors, so cleanup runs either way; the Nothing
        ' check covers an Execute that failed before assigning the recordset.
        If Not r_Situacao Is Nothing Then r_Situacao.Close()
        r_Situacao = Nothing

        nC = ""
        Exit Sub
Trata_Erro:
        ' Ignore resumes at the statement after the failing one; every other answer goes to Fim so
        ' the recordset is closed.
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), vbOKOnly, "Carrega Situações")
            Case vbIgnore
                Resume Next
        End Select
        Resume Fim
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
    Private Sub lstEmpresas_Click() Handles lstEmpresas.Click
        Dim sTemp As String = CStr(lstEmpresas.Text)
        ' Expects "code - name" with a space on each side of the first hyphen: for "12 - Matriz",
        ' i = 4, so the code is Left(…, 2) = "12" and the name is Mid(…, 6) = "Matriz".
        Dim i As Short = InStr(sTemp, "-")

        If i = 0 Then
            sCodEmp = ""
            sNomEmp = ""
        Else
            sCodEmp = VB.Left(sTemp, i - 2)
            sNomEmp = Mid(sTemp, i + 2)
        End If
        ' The company code, even when empty, is published before the branch control loads, so
        ' later filters see the same company.
        CR77Lib.oModObj.CR_CodEmpresa = sCodEmp
        With CRFILIAL1
            CR77LibLogin.SetaConexao(.CR_DBConexao)
            .CR_DBClasse = CR77LibLogin.HSIS.BDClasse
            .CR_IncluiMsgSelecao = False
            .CR_CodEmpresa = sCodEmp
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.FILIAL_MODOCARGA_AUTOMATICO
            .CR_UsrNivel = CR77LibLogin.HSIS.UsrNivel
            .CR_UsrNome = CR77LibLogin.HSIS.UsrNome
            .CR_TipoRestricao = CR77Lib.oModObj.CR_TipoRestricao
            .CR_Carrega()
        End With
    End Sub

    ''' <summary>
    ''' Acts only when the click left the item selected; the text after the first hyphen is copied,
    ''' so "3-Sul" gives "Sul", and text with no hyphen is copied whole.
    ''' </summary>
    Private Sub lstRegionalI_Click() Handles lstRegionalI.Click
        If lstRegionalI.Selected(lstRegionalI.ListIndex) = True Then
            txRegionalI.Text = Mid(lstRegionalI.Text, InStr(lstRegionalI.Text, "-") + 1)
        End If
    End Sub
    Private Sub lstRegionalII_Click() Handles lstRegionalII.Click
        If lstRegionalII.Selected(lstRegionalII.ListIndex) = True Then
            txRegionalII.Text = Mid(lstRegionalII.Text, InStr(lstRegionalII.Text, "-") + 1)
        End If
    End Sub
    Private Sub lstRegionalIII_Click() Handles lstRegionalIII.Click
        If lstRegionalIII.Selected(lstRegionalIII.ListIndex) = True Then
            txRegionalIII.Text = Mid(lstRegionalIII.Text, InStr(lstRegionalIII.Text, "-") + 1)
        End If
    End Sub
    Private Sub lstRegionalIV_Click() Handles lstRegionalIV.Click
        If lstRegionalIV.Selected(lstRegionalIV.ListIndex) = True Then
            txRegionalIV.Text = Mid(lstRegionalIV.Text, InStr(lstRegionalIV.Text, "-") + 1)
        End If
    End Sub
    Private Sub lstRegionalV_Click() Handles lstRegionalV.Click
        If lstRegionalV.Selected(lstRegionalV.ListIndex) = True Then
            txRegionalV.Text = Mid(lstRegionalV.Text, InStr(lstRegionalV.Text, "-") + 1)
        End If
    End Sub
    ''' <summary>
    ''' Each scope narrows the emission choices: 0 enables all five, 1 disables 4 and 0, 2 keeps
    ''' only 2, and 3 keeps 3 and 2. optOpcEmis(2) is enabled and selected in every case, so a valid
    ''' choice always remains.
    ''' </summary>
    Private Sub optOpc_Click(ByRef Index As Short)
        Select Case Index
            Case 0
                optOpcEmis(4).Enabled = True
                optOpcEmis(0).Enabled = True
                optOpcEmis(1).Enabled = True
                optOpcEmis(3).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 1
                optOpcEmis(4).Enabled = False
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = True
                optOpcEmis(3).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 2
                optOpcEmis(4).Enabled = False
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(3).Enabled = False
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
            Case 3
                optOpcEmis(4).Enabled = False
                optOpcEmis(0).Enabled = False
                optOpcEmis(1).Enabled = False
                optOpcEmis(3).Enabled = True
                optOpcEmis(2).Enabled = True
                optOpcEmis(2).Value = True
        End Select

    End Sub
    ''' <summary>
    ''' A Status of True also enables and selects the matching scope option: 3 for an area, 2 for a
    ''' lotação. The pointer is reset at the end whatever the index.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        Select Case Indice
            Case 0
                sArea = PL1.Retorno1
                txNomeArea.Text = PL1.Retorno2
            Case 1
                sLotac = PL1.Retorno1
                txNomeLotacao.Text = PL1.Retorno2
        End Select
        If Status = True Then
            If Indice = 1 Then
                sLotac = PL1.Retorno1
                txNomeLotacao.Text = PL1.Retorno2
                optOpc(2).Enabled = True
                optOpc(2).Value = True
            Else
                sArea = PL1.Retorno1
                txNomeArea.Text = PL1.Retorno2
                optOpc(3).Enabled = True
                optOpc(3).Value = True
            End If
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Picklist errors are shown as critical, and the user's answer is discarded.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, vbCritical, "Picklist")
    End Sub
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' The control arrays are indexed by position, not by name suffix, so optOpcEmis(2) is
    ''' optOpcEmis_000 and opAndamento(0) is opAndamento_004.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPLst = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPLst_000, cmdPLst_001})
        opAndamento = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAndamento_004, opAndamento_003, opAndamento_002, opAndamento_000, opAndamento_001})
        opAnSin = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAnSin_001, opAnSin_003, opAnSin_004, opAnSin_000, opAnSin_002})
        optOpcEmis = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpcEmis_002, optOpcEmis_001, optOpcEmis_000, optOpcEmis_003, optOpcEmis_004})
        optOpc = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optOpc_000, optOpc_001, optOpc_002, optOpc_003})
        cmdSelTodosSituacao = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdSelTodosSituacao_005})
        cmdDesmTodosSituacao = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdDesmTodosSituacao_005})
        MyBase.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The Finally lets the base form dispose even if releasing the component list throws.
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
#End Region
End Class
