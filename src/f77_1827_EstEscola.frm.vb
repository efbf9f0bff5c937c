' Fills checked lists of course groups, instruction grades and regionals from database tables.
' Each entry has the form code-description. Paired buttons check or uncheck every entry of a list.
' A shared lookup control, PL1, is set up to browse either physical areas or lotações of the
' company in P_EmpLotac. Events from CRFILIAL1 either report an error or set iNroFilial, the
' branch number the form keeps.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77EstatisticasEscolaridade
    Inherits VBLibrary.VB6Form

    Private vtEmpresa() As String
    Private vtTpPess() As String
    Private vtGrpCursos() As String
    Private vtGrauInstr() As String
    Private vtSituacao() As String
    Private intTpRes As Short
    ''' <summary>
    ''' Set only by CRFILIAL1_Resposta: it holds the number chosen on CRFILIAL1, or 0 when the
    ''' response is negative.
    ''' </summary>
    Private iNroFilial As Short
    Private vtRegional() As String
    Private vtRegionalI() As String
    Private vtRegionalII() As String
    Private vtRegionalIII() As String
    Private vtRegionalIV() As String
    Private vtRegionalV() As String
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A button's index is passed to cmdPLst_Click and decides which lookup PL1 opens: 0 for area,
    ''' 1 for lotação.
    ''' </summary>
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opAndamento As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAnSin As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdSelTodosSituacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdDesmTodosSituacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    '/------------------------------------------------------------------------/
    Private Sub sCarregaGrpCursos(ByRef pLstSit As VBLibrary.VB6CheckedListBox)
        '# Carregar os Grupos de Cursos
        Dim sSQL As String
        Dim rs As ADODB.Recordset
        On Error GoTo TRATA_ERRO

        sSQL = ""
        ' Reads every course group sorted by code, so list positions follow code order.
        sSQL = "SELECT * FROM CRL_GRUPO_FE"
        sSQL = sSQL & " ORDER BY gcfCodGrupo ASC"
        rs = HSIS.BDConexao.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText)
        ' The list is cleared before it is filled, so repeated calls do not duplicate entries.
        pLstSit.Clear()
        Do While Not rs.EOF
            ' Each item joins code and denomination with a hyphen, for example code 4 and
            ' "Tecnico" become "4-Tecnico".
            pLstSit.AddItem(rs.Fields("gcfCodGrupo").Value & "-" & rs.Fields("gcfDenominacao").Value)
            rs.MoveNext()
        Loop

STI_SAIDA:
        ' The exit label closes the recordset only when one was obtained, and success and error
        ' paths both end here.
        If (rs Is Nothing) = False Then rs.Close()
        rs = Nothing
        sSQL = ""
        Exit Sub

TRATA_ERRO:
        ' If the handler returns 5, execution resumes at the statement after the one that failed.
        ' Any other result leaves through STI_SAIDA.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Grupos de Cursos")
            Case 5 ' CONT
                Resume Next
        End Select
        Resume STI_SAIDA
    End Sub

    Private Sub sCarregaGrauInstr(ByRef pLstSit As VBLibrary.VB6CheckedListBox)
        '# Carregar os Graus de Instrução
        Dim sSQL As String
        Dim rs As ADODB.Recordset
        On Error GoTo TRATA_ERRO

        sSQL = ""
        ' Same pattern as sCarregaGrpCursos, reading GRAUINST ordered by cadCodDetAssunto.
        sSQL = "SELECT * FROM GRAUINST"
        sSQL = sSQL & " ORDER BY cadCodDetAssunto ASC"
        rs = HSIS.BDConexao.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText)
        pLstSit.Clear()
        Do While Not rs.EOF
            pLstSit.AddItem(rs.Fields("cadCodDetAssunto").Value & "-" & rs.Fields("cadDenominacao").Value)
            rs.MoveNext()
        Loop

STI_SAIDA:
        If (rs Is Nothing) = False Then rs.Close()
        rs = Nothing
        sSQL = ""
        Exit Sub

TRATA_ERRO:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Graus de Instrução")
            Case 5 ' CONT
                Resume Next
        End Select
        Resume STI_SAIDA
    End Sub

    Private Sub sCarregaRegional(ByRef pLstRegional As VBLibrary.VB6CheckedListBox)
        '# Carregar os Regionais
        Dim sSQL As String
        Dim rs As ADODB.Recordset
        On Error GoTo TRATA_ERRO

        sSQL = ""
        ' Same pattern again for REGIONAL, which uses the same column names as GRAUINST.
        sSQL = "SELECT * FROM REGIONAL"
        sSQL = sSQL & " ORDER BY cadCodDetAssunto ASC"
        rs = HSIS.BDConexao.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText)
        pLstRegional.Clear()
        Do While Not rs.EOF
            pLstRegional.AddItem(rs.Fields("cadCodDetAssunto").Value & "-" & rs.Fields("cadDenominacao").Value)
            rs.MoveNext()
        Loop

STI_SAIDA:
        If (rs Is Nothing) = False Then rs.Close()
        rs = Nothing
        sSQL = ""
        Exit Sub

TRATA_ERRO:
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Regionais")
            Case 5 ' CONT
                Resume Next
        End Select
        Resume STI_SAIDA
    End Sub

    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        Dim i As Short
        ' Unchecks every entry of lstTpPes. On an empty list the loop runs zero times.
        For i = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(i) = False
        Next i
    End Sub
    Private Sub cmdDesmTodosEmp_Click() Handles cmdDesmTodosEmp.Click
        Dim i As Short
        For i = 0 To lstEmpresas.ListCount - 1
            lstEmpresas.Selected(i) = False
        Next i
    End Sub
    Private Sub cmdDesmTodosGrInstr_Click() Handles cmdDesmTodosGrInstr.Click
        Dim i As Short
        For i = 0 To lstGrauInstr.ListCount - 1
            lstGrauInstr.Selected(i) = False
        Next i
    End Sub
    Private Sub cmdDesmTodosGrpCursos_Click() Handles cmdDesmTodosGrpCursos.Click
        Dim i As Short
        For i = 0 To lstGrupoCursos.ListCount - 1
            lstGrupoCursos.Selected(i) = False
        Next i
    End Sub
    ''' <summary>
    ''' Every button in this control array clears LstSituacao, whatever Index it passes.
    ''' </summary>
    Private Sub cmdDesmTodosSituacao_Click(ByRef Index As Short)
        Dim i As Short
        For i = 0 To LstSituacao.ListCount - 1
            LstSituacao.Selected(i) = False
        Next i
    End Sub
    Private Sub cmdPLst_Click(ByRef Index As Short)
        ' Gives PL1 the current database class and connection before each activation, so the
        ' lookup always queries the connection set by SetaConexao.
        With PL1
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
            .Tipo = crTIPO_CODDESC
            ' The index is stored on PL1 so that it is available again when the lookup reports
            ' back.
            .Indice = Index
            Select Case Index
                Case 0
                    .Titulo = "Área Física"
                    .Campo1 = "CodArea"
                    .Campo2 = "Denominacao"
                    ' Single quotes in the company code are doubled so the value stays inside the
                    ' SQL literal, for example O'B becomes O''B.
                    .Sql = "CAD_AREA" & " WHERE CodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "'"
                    .SqlOrdCod = "ORDER BY CodArea ASC"
                    .SqlOrdAlfa = "ORDER BY Denominacao ASC"
                Case 1
                    .Titulo = "Lotação"
                    .Campo1 = "lotCodLotacao"
                    .Campo2 = "lotDenominacao"
                    ' Only lotações of the company with lotHabilitado equal to 0 are offered.
                    .Sql = "LOTACAO" & " WHERE lotCodEmpresa='" & Replace(P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                    .SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                    .SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
            End Select
            ' Ativa runs after Titulo, Campo1, Campo2, Sql and the ordering clauses are set,
            ' because it uses them.
            .Ativa()
        End With
    End Sub
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        Dim i As Short
        For i = 0 To lstTpPes.ListCount - 1
            lstTpPes.Selected(i) = True
        Next i
    End Sub
    Private Sub CmdSelTodosEmp_Click() Handles CmdSelTodosEmp.Click
        Dim i As Short
        For i = 0 To lstEmpresas.ListCount - 1
            lstEmpresas.Selected(i) = True
        Next i
    End Sub
    Private Sub cmdSelTodosGrInstr_Click() Handles cmdSelTodosGrInstr.Click
        Dim i As Short
        For i = 0 To lstGrauInstr.ListCount - 1
            lstGrauInstr.Selected(i) = True
        Next i
    End Sub
    Private Sub cmdSelTodosGrpCursos_Click() Handles cmdSelTodosGrpCursos.Click
        Dim i As Short
        For i = 0 To lstGrupoCursos.ListCount - 1
            lstGrupoCursos.Selected(i) = True
        Next i
    End Sub
    ''' <summary>
    ''' Checks every LstSituacao entry, whichever button in the array raised the event.
    ''' </summary>
    Private Sub cmdSelTodosSituacao_Click(ByRef Index As Short)
        Dim i As Short
        For i = 0 To LstSituacao.ListCount - 1
            LstSituacao.Selected(i) = True
        Next i
    End Sub
    '# Trata Erros retornados da filial
    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        Dim ICodRet As Short
        ' The filial's error code, description, location and type are passed on to the shared
        ' error display.
        ICodRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
    End Sub
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        ' A positive response copies the branch number from CRFILIAL1. Any other response resets
        ' it to 0.
        If pModo = True Then
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If
    End Sub

End Class
