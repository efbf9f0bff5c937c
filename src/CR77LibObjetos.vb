Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization

'TITLE:     CR77LibObjetos
'PURPOSE:   Class of CR77Lib.oModObj: lookups of the module on the session connection
'           (characteristics, jobs, course groups, profile factors, instructors, training
'           concepts, last situation of a person), schema checks, the restricted-hours
'           check, branch combos, the council data of the personnel record and the settings
'           of the chosen company (CR_CodEmpresa, CR_NroWSAtual, CR_TipoRestricao).

Namespace Global

    Public Class CR77ModObj

        Private mCodEmpresa As String = ""
        Private mNroWSAtual As Short
        Private mTipoRestricao As Short

        '------------------------------------------------------------------------------
        ' Propriedades da empresa escolhida
        '------------------------------------------------------------------------------
        Public Property CR_CodEmpresa() As String
            Get
                CR_CodEmpresa = mCodEmpresa
            End Get
            Set(ByVal value As String)
                mCodEmpresa = If(value, "")
            End Set
        End Property

        ''' <summary>Number of the work station (HSIS.NroEstacao).</summary>
        Public Property CR_NroWSAtual() As Short
            Get
                CR_NroWSAtual = mNroWSAtual
            End Get
            Set(ByVal value As Short)
                mNroWSAtual = value
            End Set
        End Property

        ''' <summary>Access restriction of the user in the company: 0 none, 2 branch, 3 lotação.</summary>
        Public Property CR_TipoRestricao() As Short
            Get
                CR_TipoRestricao = mTipoRestricao
            End Get
            Set(ByVal value As Short)
                mTipoRestricao = value
            End Set
        End Property

        '------------------------------------------------------------------------------
        ' Descricoes
        '------------------------------------------------------------------------------
        ''' <summary>
        ''' Description (cadDenominacao) of code pCodigo in the characteristic table pCodCarac
        ''' (ESTADO, NIVELCUR, AREA...); "" when the code or the table does not exist.
        ''' </summary>
        Public Function CR_fGetDescrCarac(ByVal pCodCarac As Object, ByVal pCodigo As Object) As String
            Dim sTabela As String = fTexto(pCodCarac).Trim().ToUpperInvariant()
            If sTabela = "" OrElse Not fNomeValido(sTabela) Then
                Return ""
            End If
            Return fValorTexto("SELECT cadDenominacao FROM " & sTabela & " WHERE cadCodDetAssunto = ?", fTexto(pCodigo).Trim())
        End Function

        ''' <summary>Name of job pCodCargo of company pCodEmpresa (CES_CARGO).</summary>
        Public Function CR_f76GetNomeCargo(ByVal pCodEmpresa As Object, ByVal pCodCargo As Object) As String
            Return fValorTexto("SELECT Denominacao FROM CES_CARGO WHERE CodEmpresa = ? AND CodCargo = ?", fTexto(pCodEmpresa).Trim(), fTexto(pCodCargo).Trim())
        End Function

        ''' <summary>Name of the group of school courses (CRL_GRUPO_FE).</summary>
        Public Function CR_f76GetNomeGrupoCursos(ByVal pCodGrupo As Object) As String
            Return fValorTexto("SELECT gcfDenominacao FROM CRL_GRUPO_FE WHERE gcfCodGrupo = ?", fTexto(pCodGrupo).Trim())
        End Function

        ''' <summary>Name of the group of profile factors (CAD_GRUPO_FATOR).</summary>
        Public Function CR_f76GetNomeGrupoFator(ByVal pCodGrupoFator As Object) As String
            Return fValorTexto("SELECT DenominacaoGrupo FROM CAD_GRUPO_FATOR WHERE CodGrupoFator = ?", fTexto(pCodGrupoFator).Trim())
        End Function

        ''' <summary>
        ''' Text of a factor (CAD_FATOR.Descricao, or its name when the description is blank).
        ''' The degree's own text comes from CR_f76GetDescrGrau.
        ''' </summary>
        Public Function CR_f76GetDescrFator(ByVal pCodGrupoFator As Object, ByVal pCodFator As Object, Optional ByVal pNroGrau As Object = Nothing) As String
            Return fValorTexto("SELECT COALESCE(NULLIF(TRIM(Descricao), ''), Denominacao) FROM CAD_FATOR WHERE CodGrupoFator = ? AND CodFator = ?", fTexto(pCodGrupoFator).Trim(), fTexto(pCodFator).Trim())
        End Function

        ''' <summary>Text of degree pNroGrau of a factor (CAD_GRAU_FATOR).</summary>
        Public Function CR_f76GetDescrGrau(ByVal pCodGrupoFator As Object, ByVal pCodFator As Object, ByVal pNroGrau As Object) As String
            Dim iGrau As Integer = CInt(Val(fTexto(pNroGrau)))
            Return fValorTexto("SELECT Descricao FROM CAD_GRAU_FATOR WHERE CodGrupoFator = ? AND CodFator = ? AND OrdemGrau = ?", fTexto(pCodGrupoFator).Trim(), fTexto(pCodFator).Trim(), iGrau)
        End Function

        ''' <summary>1 when a profile entry of this factor needs an evaluator (CAD_FATOR.CodAvaliador).</summary>
        Public Function CR_f76GetAvalFator(ByVal pCodGrupoFator As Object, ByVal pCodFator As Object) As Short
            Dim s As String = fValorTexto("SELECT CodAvaliador FROM CAD_FATOR WHERE CodGrupoFator = ? AND CodFator = ?", fTexto(pCodGrupoFator).Trim(), fTexto(pCodFator).Trim())
            Return CShort(Val(s))
        End Function

        ''' <summary>Name of instructor pCodInstrutor of company pCodEmpresa (TRN_INSTRUTOR).</summary>
        Public Function CR_f77GetNomeInstrutor(ByVal pCodEmpresa As Object, ByVal pCodInstrutor As Object) As String
            Return fValorTexto("SELECT itrNome FROM TRN_INSTRUTOR WHERE itrCodEmpresa = ? AND itrCodInstrutor = ?", fTexto(pCodEmpresa).Trim(), fTexto(pCodInstrutor).Trim())
        End Function

        ''' <summary>
        ''' Description of a training concept on scale pEscala (TRN_ESCALA_CONCEITO). pNota -1:
        ''' by the concept code pConceito; otherwise the concept whose range of marks holds pNota.
        ''' </summary>
        Public Function CR_fBuscaConceito(ByVal pNota As Double, ByVal pConceito As Object, ByVal pEscala As Object) As String
            If pNota = -1 Then
                Return fValorTexto("SELECT ecoDescricao FROM TRN_ESCALA_CONCEITO WHERE ecoCodEscala = ? AND ecoConceito = ?", fTexto(pEscala).Trim(), fTexto(pConceito).Trim())
            End If
            Return fValorTexto("SELECT ecoDescricao FROM TRN_ESCALA_CONCEITO WHERE ecoCodEscala = ? AND ? BETWEEN ecoNotaMinima AND ecoNotaMaxima ORDER BY ecoNotaMinima DESC", fTexto(pEscala).Trim(), CDec(pNota))
        End Function

        ''' <summary>
        ''' Last situation of a person ("01" active, "03" terminated): that of the employee
        ''' registration with the highest number, or of the candidate registration when the
        ''' person has no employee one. "" when the person has no registration.
        ''' </summary>
        Public Function CR_fGetUltSitPessoa(ByVal pCodPessoa As Integer) As String
            Dim s As String = fValorTexto("SELECT COALESCE(mteUltSituacao, '') FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ? ORDER BY mteCandidato, mteNroMatrExterno DESC", pCodPessoa).Trim()
            If s.Length = 1 AndAlso Char.IsDigit(s(0)) Then
                s = "0" & s
            End If
            Return s
        End Function

        '------------------------------------------------------------------------------
        ' Estrutura do banco
        '------------------------------------------------------------------------------
        ''' <summary>True when column pColuna exists in table pTabela ("*" = the table exists).</summary>
        Public Function CR_f77ExisteColunaTabela(ByVal pTabela As String, ByVal pColuna As String) As Boolean
            Dim s As String
            If Trim(pColuna) = "*" OrElse Trim(pColuna) = "" Then
                s = fValorTexto("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND LOWER(table_name) = LOWER(?)", Trim(pTabela))
            Else
                s = fValorTexto("SELECT COUNT(*) FROM information_schema.columns WHERE table_schema = DATABASE() AND LOWER(table_name) = LOWER(?) AND LOWER(column_name) = LOWER(?)", Trim(pTabela), Trim(pColuna))
            End If
            Return Val(s) > 0
        End Function

        ''' <summary>True when every job code of the job company (P_EmpCargo) is a number.</summary>
        Public Function CR_f76CodCargoNumerico() As Boolean
            Dim sEmpresa As String = CR77Lib.P_EmpCargo
            If Trim(sEmpresa) = "" Then sEmpresa = mCodEmpresa
            Dim linhas As List(Of Object()) = fLeRegistros("SELECT CodCargo FROM CES_CARGO WHERE CodEmpresa = ?", Trim(sEmpresa))
            If linhas Is Nothing OrElse linhas.Count = 0 Then
                Return False
            End If
            Dim linha As Object()
            For Each linha In linhas
                Dim sCod As String = fTexto(linha(0)).Trim()
                If sCod = "" Then Return False
                Dim c As Char
                For Each c In sCod
                    If Not Char.IsDigit(c) Then Return False
                Next
            Next
            Return True
        End Function

        ''' <summary>Update pack of the installed database (SIS_VERSAO_BD); "0" when unknown.</summary>
        Public Function fGetNroPackAtual() As String
            Dim s As String = fValorTexto("SELECT MAX(NroPack) FROM SIS_VERSAO_BD")
            If s = "" Then
                Return "0"
            End If
            Return s
        End Function

        '------------------------------------------------------------------------------
        ' Exclusao, cadastro de pessoal e restricao de horario
        '------------------------------------------------------------------------------
        ''' <summary>
        ''' Runs pSQL (a query on the rows that use the record) and, when it returns rows, tells the
        ''' user that pTitulo cannot be deleted and returns True.
        ''' </summary>
        Public Function CR_fNaoPodeExcluir(ByVal pSQL As String, ByVal pTitulo As String) As Boolean
            Dim rs As ADODB.Recordset
            Try
                rs = CR77LibLogin.HSIS.BDConexao.Execute(pSQL, , 0)
                If rs.EOF Then
                    Return False
                End If
                MsgBox("Exclusão não permitida: existem registros que usam este(a) " & pTitulo & ".", MsgBoxStyle.Exclamation, "Exclusão de " & pTitulo)
                Return True
            Catch ex As Exception
                ' Sem como verificar, a exclusao nao e permitida.
                Call CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Exclusão de " & pTitulo, 0)
                Return True
            End Try
        End Function

        ''' <summary>
        ''' Copies the professional council data (acronym, issue and validity dates as dd/mm/yyyy,
        ''' council name, state, registration number) into the personnel record of the person
        ''' (PESSOA_FISICA). Blank or invalid dates are cleared. True when saved.
        ''' </summary>
        Public Function CR_f77OrgaoClasseSet(ByVal pCodPessoa As Integer, ByVal pSigla As String, ByVal pEmissao As String, ByVal pValidade As String, ByVal pConselho As String, ByVal pEstado As String, ByVal pRegistro As String) As Boolean
            Const sTitulo As String = "Atualização do Cadastro de Pessoal"
            Try
                If Val(fValorTexto("SELECT COUNT(*) FROM PESSOA_FISICA WHERE pfiCodPessoa = ?", pCodPessoa)) = 0 Then
                    MsgBox("A pessoa " & pCodPessoa & " não tem dados de pessoa física no cadastro de pessoal.", MsgBoxStyle.Exclamation, sTitulo)
                    Return False
                End If
                fExecutaSQL("UPDATE PESSOA_FISICA SET pfiProfSiglaConselho = ?, pfiProfNomeConselho = ?, pfiProfRegiaoConselho = ?," &
                            " pfiNroRegProfissional = ?, pfiProfDtEmissao = ?, pfiProfDtValidade = ? WHERE pfiCodPessoa = ?",
                            fNulo(pSigla), fNulo(pConselho), fNulo(pEstado), fNulo(pRegistro), fData(pEmissao), fData(pValidade), pCodPessoa)
                Call CR77Lib.oAudit.CR_Registra("Cadastro de Pessoal/Órgão de Classe/Pessoa: " & pCodPessoa & "/" & Trim(pSigla))
                MsgBox("Dados do conselho de classe gravados no cadastro de pessoal.", MsgBoxStyle.Information, sTitulo)
                Return True
            Catch ex As Exception
                Call CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, 16, sTitulo, 0)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' True when the present moment falls in a restricted period of the user
        ''' (SIS_RESTRICAO_HORARIO: DiaSemana 1 = Sunday, HoraInicio/HoraFim "hh:mm"; a period whose
        ''' end is before its start runs past midnight). While a generation process runs
        ''' (pProcAtivo > 0) the module is never locked, so False.
        ''' </summary>
        Public Function CR_f77VerificaRestrHorario(ByVal pUsuario As String, ByVal pProcAtivo As Integer) As Boolean
            If pProcAtivo > 0 Then
                Return False
            End If
            Dim agora As Date = Now
            Dim sHora As String = agora.ToString("HH:mm", CultureInfo.InvariantCulture)
            Dim linhas As List(Of Object()) = fLeRegistros("SELECT HoraInicio, HoraFim FROM SIS_RESTRICAO_HORARIO WHERE UPPER(CodUsuario) = UPPER(?) AND DiaSemana = ?", Trim(pUsuario), CInt(agora.DayOfWeek) + 1)
            If linhas Is Nothing Then
                Return False
            End If
            Dim linha As Object()
            For Each linha In linhas
                Dim sIni As String = fTexto(linha(0)).Trim()
                Dim sFim As String = fTexto(linha(1)).Trim()
                If String.CompareOrdinal(sIni, sFim) <= 0 Then
                    If String.CompareOrdinal(sHora, sIni) >= 0 AndAlso String.CompareOrdinal(sHora, sFim) < 0 Then Return True
                Else
                    If String.CompareOrdinal(sHora, sIni) >= 0 OrElse String.CompareOrdinal(sHora, sFim) < 0 Then Return True
                End If
            Next
            Return False
        End Function

        '------------------------------------------------------------------------------
        ' Filiais
        '------------------------------------------------------------------------------
        ''' <summary>
        ''' Fills the combo with the branches of the chosen company (FILIAL), ItemData = branch
        ''' number. Under branch restriction (CR_TipoRestricao 2, user level <> 0) only the
        ''' user's branches (SIS_USUARIO_FILIAL). pModo 1: name only; otherwise "nro - name".
        ''' </summary>
        Public Sub CR_sCarregaFiliais(ByVal pCombo As VBLibrary.VB6ComboBox, Optional ByVal pModo As Short = 2)
            sCarregaFiliais(pCombo, pModo, mTipoRestricao = 2)
        End Sub

        ''' <summary>
        ''' As CR_sCarregaFiliais, but a user of level <> 0 who is linked to specific branches
        ''' (SIS_USUARIO_FILIAL) sees only those, whatever the restriction type.
        ''' </summary>
        Public Sub CR_sCarregaFiliaisVincEsp(ByVal pCombo As VBLibrary.VB6ComboBox, Optional ByVal pModo As Short = 2)
            Dim bVinculo As Boolean = Val(fValorTexto("SELECT COUNT(*) FROM SIS_USUARIO_FILIAL WHERE UPPER(CodUsuario) = UPPER(?) AND CodEmpresa = ?", Trim(CR77LibLogin.HSIS.UsrNome), fEmpresa())) > 0
            sCarregaFiliais(pCombo, pModo, bVinculo)
        End Sub

        Private Sub sCarregaFiliais(ByVal pCombo As VBLibrary.VB6ComboBox, ByVal pModo As Short, ByVal pSoDoUsuario As Boolean)
            Dim sSQL As String
            Dim linhas As List(Of Object())
            pCombo.Clear()
            sSQL = "SELECT filNroFilial, filNome FROM FILIAL WHERE filCodEmpresa = ?"
            If pSoDoUsuario AndAlso CR77LibLogin.HSIS.UsrNivel <> 0 Then
                sSQL = sSQL & " AND filNroFilial IN (SELECT NroFilial FROM SIS_USUARIO_FILIAL WHERE UPPER(CodUsuario) = UPPER(?) AND CodEmpresa = ?)"
                sSQL = sSQL & " ORDER BY filNroFilial"
                linhas = fLeRegistros(sSQL, fEmpresa(), Trim(CR77LibLogin.HSIS.UsrNome), fEmpresa())
            Else
                sSQL = sSQL & " ORDER BY filNroFilial"
                linhas = fLeRegistros(sSQL, fEmpresa())
            End If
            If linhas Is Nothing Then
                Exit Sub
            End If
            Dim linha As Object()
            For Each linha In linhas
                Dim iNro As Integer = CInt(linha(0))
                If pModo = 1 Then
                    pCombo.AddItem(fTexto(linha(1)).Trim())
                Else
                    pCombo.AddItem(iNro & " - " & fTexto(linha(1)).Trim())
                End If
                pCombo.ItemData(pCombo.NewIndex) = iNro
            Next
        End Sub

        Private Function fEmpresa() As String
            If Trim(mCodEmpresa) <> "" Then
                Return Trim(mCodEmpresa)
            End If
            Return Trim(CR77LibLogin.HSIS.CodEmpresa)
        End Function

        '------------------------------------------------------------------------------
        ' Caixas com mascara
        '------------------------------------------------------------------------------
        ''' <summary>Text of a masked box without its literals and prompt ("" when nothing was typed).</summary>
        Public Function GetTextBoxValue(ByVal pCaixa As Object) As String
            Dim caixa As System.Windows.Forms.MaskedTextBox = TryCast(pCaixa, System.Windows.Forms.MaskedTextBox)
            If caixa Is Nothing Then
                Return fTexto(pCaixa.Text).Trim()
            End If
            Dim provedor As System.ComponentModel.MaskedTextProvider = caixa.MaskedTextProvider
            If provedor Is Nothing Then
                Return fTexto(caixa.Text).Trim()
            End If
            Return provedor.ToString(False, False).Trim()
        End Function

        '------------------------------------------------------------------------------
        ' Acesso ao banco da sessao
        '------------------------------------------------------------------------------
        ''' <summary>Rows of a query (CR77Lib.CR_fLeRegistros); Nothing when it fails.</summary>
        Private Function fLeRegistros(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As List(Of Object())
            Try
                Return CR77Lib.CR_fLeRegistros(pSQL, pValores)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>First column of the first row as text; "" when there is none or the query fails.</summary>
        Private Function fValorTexto(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As String
            Dim linhas As List(Of Object()) = fLeRegistros(pSQL, pValores)
            If linhas Is Nothing OrElse linhas.Count = 0 Then
                Return ""
            End If
            Return fTexto(linhas(0)(0))
        End Function

        Private Function fExecutaSQL(ByVal pSQL As String, ByVal ParamArray pValores() As Object) As Integer
            Return CR77Lib.CR_fExecutaSQL(pSQL, pValores)
        End Function

        Private Shared Function fTexto(ByVal pValor As Object) As String
            Return CR77Lib.CR_fTexto(pValor)
        End Function

        Private Shared Function fNulo(ByVal pTexto As String) As Object
            If Trim(pTexto) = "" Then
                Return DBNull.Value
            End If
            Return Trim(pTexto)
        End Function

        ''' <summary>dd/mm/yyyy text to a date; blank or invalid = NULL.</summary>
        Private Shared Function fData(ByVal pTexto As String) As Object
            Dim d As Date
            If Date.TryParseExact(Trim(pTexto), New String() {"dd/MM/yyyy", "d/M/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Return d
            End If
            Return DBNull.Value
        End Function

        Private Shared Function fNomeValido(ByVal pNome As String) As Boolean
            Dim c As Char
            For Each c In pNome
                If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c) Then Return False
            Next
            Return True
        End Function

    End Class

End Namespace
