' Parses one curriculum record from three semicolon-separated buffers into this class's fields:
' mBufferDP holds the address and contact data, mBufferDF the personal documents, and mBufferDC
' the candidate data. fCriticaReferencial checks codes against the characteristic lookup tables
' and logs rejected values to oResumo. fBuscaCargoInterno maps a job code from the file to the
' internal code. fBuscaCodPes finds an existing person by CPF. fImportCadPes depends on
' sPackAtual, which Class_Initialize_VB6 sets, to choose between the older and newer column
' layouts, and on fBuscaCampoNotaConcurso to know whether the candidate row carries a
' recruitment-source column.
Option Strict Off
Option Explicit On

imports VB = Microsoft.VisualBasic
imports CR77Lib
imports CR77LibLogin
imports CRCurric80
imports CRCurric80.CR77Tipos

Partial Friend Class o77CVImportaTXT
	Implements System.IDisposable
    
    ''' <summary>
    ''' Checks a code against one lookup table chosen by pQual (0 area, 1 UF, 2 course level, 3 exit
    ''' reason, 4 education level, 5 marital status, 6 nationality, 7 disability type, 8 course
    ''' phase). It returns the code when the table has a description for it. Otherwise it writes a
    ''' line with pMsg appended to oResumo and returns "". For example, pQual 1 with "XX" missing
    ''' from ESTADO logs "***  Código da UF inválido! XX" and returns "".
    ''' </summary>
    Private Function fCriticaReferencial(ByVal pQual As Short, ByVal pArg As String, optional pMsg As String = "") As String
        on error resume next
        
        ' An empty code is accepted as "no value": it returns "" and writes nothing to the log, so
        ' callers cannot tell a blank field from an invalid one by the result alone.
        If CStr(pArg) = "" Then
            fCriticaReferencial = ""
            Exit Function
        End If
        
        ' A pQual outside 0 to 8 matches no case, so the function returns Nothing, which VB
        ' compares equal to "".
        Select Case pQual
            Case 0 'area carac
                If CR77Lib.oModObj.CR_fGetDescrCarac("AREA", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Código da Área inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
            Case 1
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Código da UF inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
            Case 2
                If CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Nível do Curso de Formação inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
             Case 3
                If CR77Lib.oModObj.CR_fGetDescrCarac("MOTVOSAI", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Motivo de Saída inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
             Case 4 'grauinstrucao
                If CR77Lib.oModObj.CR_fGetDescrCarac("GRAUINST", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Grau Instrução inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
             Case 5 'Estado Civil
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTCIVIL", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Estado Civil inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
             Case 6 'Nacionalidade
                If CR77Lib.oModObj.CR_fGetDescrCarac("NACIONAL", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Nacionalidade inválida! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
             Case 7 'Tipo de Deficiencia
                If CR77Lib.oModObj.CR_fGetDescrCarac("TPDEFIC", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Tipo deficiencia inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
                
             Case 8 'Fase Curso
                If CR77Lib.oModObj.CR_fGetDescrCarac("FASECURS", CStr(pArg)) = "" Then
                    oResumo.CR_GravaTexto("***  Fase do Curso de Formação inválido! " & CStr(pArg) & pMsg)
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = CStr(pArg)
                End If
        End Select
        
    End Function

    ''' <summary>
    ''' Returns the code unchanged when pMapa is 1 or when the lookup's Retorno is not 0, so an
    ''' unmapped code passes through as it came from the file.
    ''' </summary>
    Private Function fBuscaCargoInterno(ByVal pCdCargoExt As String, ByVal pMapa As Short) As String
        On Error GoTo L1

        Dim iCargo As o76CVCargoSelecao
        Dim vCargo As String

        vCargo = pCdCargoExt

        ' The lookup uses the destination connection and its database type (mCnxDst, mClsBDDst),
        ' keyed by the external code, and reads CodCargo only after MontaSet reports Retorno 0.
        If pMapa <> 1 Then
            iCargo = New o76CVCargoSelecao
      
            With iCargo
                .BD = mCnxDst
                .TipoBanco = mClsBDDst
                .TotalSet = False
                .CodCargoSelecao = pCdCargoExt
                .MontaSet()

                If .Retorno = 0 Then
                    vCargo = .CodCargo
                End If
            End With

            iCargo = Nothing
                                 
        End If
        
        fBuscaCargoInterno = vCargo
      
L0:     
        Exit Function

' The error is recorded in mCodErro, mMsgErro and mTipoErro for the caller to inspect. An error
' raised before the result is assigned leaves the return value as Nothing.
L1:     
        mCodErro = VB.Err.Number
        mMsgErro = VB.Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.crErroSistemico
        Resume L0

    End Function
  

    ''' <summary>
    ''' sPackAtual must be set here before fImportCadPes runs, because that method branches on it to
    ''' pick the column layout. Both database-type fields start at -1.
    ''' </summary>
    Private Sub Class_Initialize_VB6()

        sPackAtual = CR77Lib.oModObj.fGetNroPackAtual()
        mClsBDOrg = -1
        mClsBDDst = -1

    End Sub
    
  
    Private Sub Class_Terminate_VB6()
                
        ' Errors are ignored so that releasing the log and person objects cannot raise during
        ' teardown.
        On Error Resume Next
                
        oCadPes = Nothing
        
        oResumo = Nothing
        
    End Sub
    
    ''' <summary>
    ''' Looks the person up by the trimmed CPF through a parameterized command on the login
    ''' connection. When several rows share a CPF, the descending order makes the first row the
    ''' highest code: rows 10 and 42 give 42. With no match it returns -1. There is no handler, so
    ''' query errors reach the caller.
    ''' </summary>
    Private Function fBuscaCodPes(ByVal pCPF As String) As Int32
                
        Dim RSet As ADODB.Recordset
        Dim vSQL As String
        Dim vCmd As ADODB.Command
        
        vSQL = "Select pfiCodPessoa from PESSOA_FISICA " & _
                "where pfiCPFNumeroDigito = ? " & _
                "order by pfiCodPessoa desc"
        
        vCmd = New ADODB.Command
        vCmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
        vCmd.CommandText = vSQL
        vCmd.Parameters.Append(vCmd.CreateParameter("pCPF", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, VB.Trim(pCPF)))
        RSet = vCmd.Execute()
        
        If Not RSet.EOF Then
            fBuscaCodPes = RSet.Fields("pfiCodPessoa").Value
        Else
            fBuscaCodPes = -1
        End If

        RSet.Close()
        RSet = Nothing
                
    End Function

    ''' <summary>
    ''' Detects whether PESSOA_CANDIDATO has the pcaNotaConcurso column by running a query that
    ''' names it. Any error, such as an unknown column, yields False.
    ''' </summary>
    Private Function fBuscaCampoNotaConcurso() As Boolean
        On Error GoTo L1
        Dim sSQL As String
        sSQL = "Select pcaNotaConcurso FROM PESSOA_CANDIDATO"
        CR77LibLogin.HSIS.BDConexao.Execute(sSQL)
        fBuscaCampoNotaConcurso = True
L0:
        Exit Function
L1:
        fBuscaCampoNotaConcurso = False
        Resume L0
    End Function

    ''' <summary>
    ''' Returns True only after all three rows have been read. A short row, a failed layout check or
    ''' a conversion error returns False, with a message box shown to the user.
    ''' </summary>
    Private Function fImportCadPes() As Boolean
        On Error GoTo L0

        Dim iCampo As Short = 0
        Dim vArquivo As String = "Dados Pessoais"
        ' Each row is split on ";" and read by position, with iCampo as the cursor. Fields are
        ' trimmed but not otherwise checked here.
        Dim aDP() As String = mBufferDP.Split(";"c)
        Dim aDC() As String = mBufferDC.Split(";"c)
        Dim aDF() As String = mBufferDF.Split(";"c)

        fImportCadPes = False

        sNroCPFPessoa = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sNomeExtenso = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sNomeReduzido = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndRua = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndNumero = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndComplem = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndBairro = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndCidade = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndEstado = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEndCEP = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sTelefone = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sRamal = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sFax = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sEmail = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sTelComercial = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sTelCelular = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1
        sLocalizacao = VB.Trim(aDP(iCampo))
        iCampo = iCampo + 1

        ' A pack number of 23 or lower uses the older layout, which ends at the extra cell phone
        ' at index 17. Later packs add the street type and municipality code at indices 18 and 19.
        If sPackAtual <= 23 Then
            sTelCelularExtra = VB.Trim(aDP(iCampo))
            iCampo = iCampo + 1
            If VB.InStr(1, sTelCelularExtra, ";") > 0 Then
                sTelCelularExtra = VB.Mid(sTelCelularExtra, 1, VB.InStr(1, sTelCelularExtra, ";") - 1)
            End If
        Else
            sTelCelularExtra = VB.Trim(aDP(iCampo))
            iCampo = iCampo + 1
            ' The bound check comes after index 17 has been read, so a row that is too short for
            ' that index fails with error 9 instead of this message.
            If UBound(aDP, 1) < 19 Then
                VBLibrary.VB6Methods.MsgBox6("Arquivo inconsistente, verifique o layout dos campos!", MsgBoxStyle.Information, Nothing)
                Exit Function
            End If
            sTpLograd = VB.Trim(aDP(iCampo))
            iCampo = iCampo + 1
            sCodMunic = VB.Trim(aDP(iCampo))
        End If

        vArquivo = "Pessoa física"
        iCampo = 0
        ' Index 0 of this row is read but not stored, so the mother's name starts at index 1.
        VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNomeMae = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sProfissaoMae = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNacionalidadeMae = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNomePai = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sProfissaoPai = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNacionalidadePai = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDataNascimento = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sLocalNascimento = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sEstadoNascimento = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sSexo = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sEstadoCivil = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNacionalidade = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDINumero = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDIDataEmissao = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDIOrgaoEmissor = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDIEstado = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sProfissao = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sProfisNomeConselho = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sProfisRegiaoConselho = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sProfisSiglaConselho = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNroRegProfis = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sPISNumeroDigito = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sPISDataCadastramento = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sPISCodBanco = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sPISDescrBanco = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCTPSNumero = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCTPSSerie = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCTPSDtEmissao = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCTPSEstado = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sGrauInstrucao = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCNHNumero = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCNHCategoria = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCNHDtVencimento = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sTpFtrSangue = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        ' Numeric and flag fields get a leading "0", so a blank column becomes "0" instead of "".
        ' For example, "" gives "0" and "1" gives "01".
        sDoador = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDataUltimaDoacao = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sEstrangCartNro = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sEstrangRENro = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNaturalizado = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDecretoNaturalizacao = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sTipoDeVisto = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDataVenctoVisto = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDataVenctoCTPS = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDataVenctoDI = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sCasadoBrasileiro = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDataChegada = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sFisAltura = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sFisPeso = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sFisCorCabelo = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sFisCorOlhos = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sManequim = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNumeroCalcado = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sDeficFisico = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sNroCamisa = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sFumante = "0" & VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1
        sTipoDeficiencia = VB.Trim(aDF(iCampo))
        iCampo = iCampo + 1

        ' In the older layout the row ends at the disability type, index 56. The newer layout adds
        ' eight fields at indices 57 to 64, which is why it requires an upper bound of at least
        ' 64.
        If sPackAtual <= 23 Then
            If VB.InStr(1, sTipoDeficiencia, ";") <> 0 Then
                sTipoDeficiencia = VB.Mid(sTipoDeficiencia, 1, VB.InStr(1, sTipoDeficiencia, ";") - 1)
            End If
        Else
            If UBound(aDF, 1) < 64 Then
                VBLibrary.VB6Methods.MsgBox6("Arquivo inconsistente, verifique o layout dos campos!", MsgBoxStyle.Information, Nothing)
                Exit Function
            End If
            sCodPaisNascto = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sNroRIC = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sOrgEmisRIC = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sDtExpRIC = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sDtExpOC = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sDtValidadeOC = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sEstrangComFilhoBras = VB.Trim(aDF(iCampo))
            iCampo = iCampo + 1
            sColabRecebAposent = VB.Trim(aDF(iCampo))
        End If

        vArquivo = "Dados do candidato"
        iCampo = 0
        ' Index 0 of the candidate row is also skipped, so the desired position is read from index
        ' 1.
        VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sCodCargoPretendido = VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sCodCargoAlternativo = VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sRemMinPretend = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sRemMaxPretend = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sEmpregado = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sDisponivelViagem = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sTransfCidade = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sTransfEstado = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sTransfPais = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        ' The second increment skips index 10 without reading it, so the referral comes from index
        ' 11.
        iCampo = iCampo + 1
        sRecomendadoPor = VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sNroVaga = VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sObservacao = VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1
        sManterNoCadastro = "0" & VB.Trim(aDC(iCampo))
        iCampo = iCampo + 1

        ' The three-column form (vehicle, contest grade) is used when the grade column is missing
        ' or when the customization is CST0007. Otherwise a recruitment source is read between
        ' them. Because Or does not short-circuit, the column probe runs on every call. The choice
        ' moves every later index by one: the car flag sits at 17 in the first case and at 18 in
        ' the other.
        If Not fBuscaCampoNotaConcurso() Or mCdCustom = "CST0007" Then
            sVeiculoProprio = "0" & VB.Trim(aDC(iCampo))
            iCampo = iCampo + 1
            sFonteRecrutamento = ""
            sNotaConcurso = "0" & VB.Trim(aDC(iCampo))
            iCampo = iCampo + 1
        Else
            sVeiculoProprio = "0" & VB.Trim(aDC(iCampo))
            iCampo = iCampo + 1
            sFonteRecrutamento = VB.Trim(aDC(iCampo))
            iCampo = iCampo + 1
            sNotaConcurso = "0" & VB.Trim(aDC(iCampo))
            iCampo = iCampo + 1
        End If

        ' These six flags go through CShort with no leading "0". A blank or non-numeric value
        ' makes the conversion fail and ends in the handler's generic branch instead of the
        ' incomplete-data message.
        sPossuiCarro = CShort(VB.Trim(aDC(iCampo)))
        iCampo = iCampo + 1
        sPossuiMoto = CShort(VB.Trim(aDC(iCampo)))
        iCampo = iCampo + 1
        sExerceAtivCarro = CShort(VB.Trim(aDC(iCampo)))
        iCampo = iCampo + 1
        sExerceAtivMoto = CShort(VB.Trim(aDC(iCampo)))
        iCampo = iCampo + 1
        sHabRegulCarro = CShort(VB.Trim(aDC(iCampo)))
        iCampo = iCampo + 1
        sHabRegulMoto = CShort(VB.Trim(aDC(iCampo)))

        fImportCadPes = True
        Exit Function

' vArquivo names the section being read when the error occurred, which is why it is reassigned
' before each row. Error 9 gets the "incomplete data" message and any other error gets the bare
' number and text.
L0:
        If VB.Err.Number = 9 Then
            VBLibrary.VB6Methods.MsgBox6("Dados para importação incompletos no arquivo de " & vArquivo & vbCrLf & CStr(VB.Err.Number) & " - " & VB.ErrorToString(), MsgBoxStyle.Critical, "Importação de Curriculos (sImportCadPes)")
        Else
            VBLibrary.VB6Methods.MsgBox6(CStr(VB.Err.Number) & " - " & VB.ErrorToString(), MsgBoxStyle.Critical, "Importação de Curriculos (sImportCadPes)")
        End If

    End Function
                
                
#Region " Areas de registros importados "
      
#End Region


End Class
