' Checks one curriculum line whose data arrives as three semicolon-separated records: mBufferDP
' (personal data), mBufferDF (individual data) and mBufferDC (candidate data). Each record is
' split and read by fixed position into class-level fields, and then the fields are tested one by
' one. Every failed test writes a three-line entry to oResumo and clears the result, so one call
' reports all the problems on the line rather than stopping at the first. A record with too few
' fields, or a value CShort cannot convert, jumps to the error handler, which shows a message box
' and returns False.
Imports VBLibrary.VB6Methods

Partial Friend Class o77CVImportaTXT
	Implements IDisposable

	''' <summary>
	''' Returns True only when every check passes. lLinha is ByRef and is advanced by one on entry,
	''' so the caller's counter moves on with each call and the summary reports the advanced value:
	''' a caller passing 4 sees "Linha: 5" and holds 5 afterwards.
	''' </summary>
	Private Function fValidaCadPes(ByRef lLinha As Integer) As Boolean

		' Any runtime error jumps to the handler at the end and skips every check that follows.
		' The most common one is an index past the end of a short record.
		On Error GoTo fValidaCadPes_Error

		' The CPFs of the second and third records are kept only in locals, for the cross-check
		' below. The first record's CPF goes to the shared field sNroCPFPessoa instead.
		Dim sNroCPFPessoaFisica As String = ""
		Dim sNroCPFCurric As String = ""

		' sTitulo is updated before each record is read, so the handler can name the record whose
		' field was missing.
		Dim sTitulo As String = ""

		' lLinha is advanced before anything can fail, so even a call that ends in the handler
		' moves the caller's line count forward.
		lLinha = lLinha + 1

		' Index of the next field to read in the current record; it is reset to 0 before each
		' record.
		Dim iPonteiro As Short = 0

		Dim aDadosPessoais() As String
		Dim aDadosPessoaFisica() As String
		Dim aDadosCandidato() As String

		sTitulo = "Dados Pessoais"

		' Split keeps empty entries, so ";;" yields blank fields at their positions and the fixed
		' indexes below stay aligned. A record with fewer separators than expected yields a
		' shorter array, and reading past its end raises the error handled at the end.
		aDadosPessoais = mBufferDP.Split(";"c)
		aDadosPessoaFisica = mBufferDF.Split(";"c)
		aDadosCandidato = mBufferDC.Split(";"c)

		' Starts as True, and each failed check below only ever sets it to False, never back. The
		' function therefore keeps going and logs every bad field on the line.
		fValidaCadPes = True

		' Fields are read in fixed order from index 0 onward. Each is trimmed, so the blank checks
		' later see "" for whitespace-only input.
		sNroCPFPessoa = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNomeExtenso = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNomeReduzido = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndRua = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndNumero = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndComplem = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndBairro = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndCidade = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndEstado = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEndCEP = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTelefone = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sRamal = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sFax = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEmail = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTelComercial = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTelCelular = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		sLocalizacao = Trim(aDadosPessoais(iPonteiro))
		iPonteiro = iPonteiro + 1

		' The last personal field is at index 17, so this record needs at least 18 fields. Any
		' extra fields are ignored.
		sTelCelularExtra = Trim(aDadosPessoais(iPonteiro))

		' A blank CPF in the personal record is reported as position 01; the messages number
		' fields from 1, so index 0 is position 01.
		If Trim(sNroCPFPessoa) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto(sTitulo & vbNewLine & "Campo: NroCPFPessoa - Posição: 01 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' Title used by the handler if the individual-data record turns out to be short.
		sTitulo = "Pessoa física"

		' Each record has its own numbering, so the pointer restarts at index 0.
		iPonteiro = 0

		sNroCPFPessoaFisica = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNomeMae = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sProfissaoMae = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNacionalidadeMae = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNomePai = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sProfissaoPai = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNacionalidadePai = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		' Index 7 here is reported as "Posição: 08" in the checks below, following the same
		' 1-based numbering.
		sDataNascimento = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sLocalNascimento = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEstadoNascimento = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sSexo = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEstadoCivil = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNacionalidade = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDINumero = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDIDataEmissao = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDIOrgaoEmissor = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDIEstado = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sProfissao = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sProfisNomeConselho = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sProfisRegiaoConselho = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sProfisSiglaConselho = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNroRegProfis = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sPISNumeroDigito = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sPISDataCadastramento = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sPISCodBanco = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sPISDescrBanco = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCTPSNumero = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCTPSSerie = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCTPSDtEmissao = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCTPSEstado = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sGrauInstrucao = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCNHNumero = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCNHCategoria = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCNHDtVencimento = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTpFtrSangue = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		' Prefixing "0" turns a blank flag into "0" and leaves the value of a digit unchanged: ""
		' becomes "0" (value 0) and "1" becomes "01" (value 1). The same prefix is applied to the
		' other flag and measurement fields below.
		sDoador = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDataUltimaDoacao = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEstrangCartNro = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEstrangRENro = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNaturalizado = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDecretoNaturalizacao = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTipoDeVisto = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDataVenctoVisto = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDataVenctoCTPS = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDataVenctoDI = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCasadoBrasileiro = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDataChegada = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sFisAltura = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sFisPeso = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sFisCorCabelo = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sFisCorOlhos = Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sManequim = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNumeroCalcado = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDeficFisico = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNroCamisa = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		sFumante = "0" & Trim(aDadosPessoaFisica(iPonteiro))
		iPonteiro = iPonteiro + 1

		' The last field read is index 56, so this record needs at least 57 fields.
		sTipoDeficiencia = Trim(aDadosPessoaFisica(iPonteiro))

		' This test only checks that the CPF is not blank. Its agreement with the other two
		' records is tested after all three records have been read.
		If Trim(sNroCPFPessoaFisica) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: NroCPFPessoa - Posição: 01 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		sTitulo = "Dados do candidato"

		iPonteiro = 0

		' The candidate record uses the layout below. Which fields follow ManterNoCadastro, and at
		' which indexes, depends on the branch taken before VeiculoProprio.
		sNroCPFCurric = Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCodCargoPretendido = Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sCodCargoAlternativo = Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sRemMinPretend = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sRemMaxPretend = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sEmpregado = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sDisponivelViagem = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTransfCidade = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTransfEstado = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sTransfPais = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		' This extra step skips index 10 without reading it. As a result sRecomendadoPor comes
		' from index 11, sNroVaga from 12, sObservacao from 13 and sManterNoCadastro from 14.
		iPonteiro = iPonteiro + 1
		sRecomendadoPor = Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sNroVaga = Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sObservacao = Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		sManterNoCadastro = "0" & Trim(aDadosCandidato(iPonteiro))
		iPonteiro = iPonteiro + 1

		' Itens não considerados para este cliente. 
		If fBuscaCampoNotaConcurso() = False Or mCdCustom = "CST0007" Then
			' This branch runs when fBuscaCampoNotaConcurso returns False or the custom code is
			' "CST0007"; VB's Or evaluates both sides, so fBuscaCampoNotaConcurso is called every
			' time. In this layout there is no FonteRecrutamento field: sFonteRecrutamento is
			' cleared, VeiculoProprio is at index 15 and NotaConcurso at index 16.
			sVeiculoProprio = "0" & Trim(aDadosCandidato(iPonteiro))
			iPonteiro = iPonteiro + 1

			sFonteRecrutamento = ""

			sNotaConcurso = "0" & Trim(aDadosCandidato(iPonteiro))
			iPonteiro = iPonteiro + 1
		Else
			' This is the layout with FonteRecrutamento: VeiculoProprio at index 15,
			' FonteRecrutamento at 16 and NotaConcurso at 17. Each field after it sits one index
			' further along than in the other branch.
			sVeiculoProprio = "0" & Trim(aDadosCandidato(iPonteiro))
			iPonteiro = iPonteiro + 1

			sFonteRecrutamento = Trim(aDadosCandidato(iPonteiro))
			iPonteiro = iPonteiro + 1

			sNotaConcurso = "0" & Trim(aDadosCandidato(iPonteiro))
			iPonteiro = iPonteiro + 1
		End If

		' CShort converts the prefixed text to a Short. Text it cannot convert raises a
		' type-mismatch error, and a value above 32767 raises an overflow. Either one goes to the
		' handler's generic message before any check below runs.
		sPossuiCarro = CShort("0" & Trim(aDadosCandidato(iPonteiro)))
		iPonteiro = iPonteiro + 1

		sPossuiMoto = CShort("0" & Trim(aDadosCandidato(iPonteiro)))
		iPonteiro = iPonteiro + 1

		sExerceAtivCarro = CShort("0" & Trim(aDadosCandidato(iPonteiro)))
		iPonteiro = iPonteiro + 1

		sExerceAtivMoto = CShort("0" & Trim(aDadosCandidato(iPonteiro)))
		iPonteiro = iPonteiro + 1

		sHabRegulCarro = CShort("0" & Trim(aDadosCandidato(iPonteiro)))
		iPonteiro = iPonteiro + 1

		' HabRegulMoto ends the record at index 22 in the first branch or 23 in the second. The
		' candidate record therefore needs 23 or 24 fields.
		sHabRegulMoto = CShort("0" & Trim(aDadosCandidato(iPonteiro)))

		' Checks for a blank CPF in the candidate record. The entry text is the same as in the
		' individual-record check, so the summary shows two identical entries when both CPFs are
		' blank.
		If Trim(sNroCPFCurric) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: NroCPFPessoa - Posição: 01 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		'TODOS os documentos sendo importados valida o CPF.
		If (Trim(sNroCPFPessoa) <> Trim(sNroCPFPessoaFisica)) Or (Trim(sNroCPFPessoa) <> Trim(sNroCPFCurric)) Or (Trim(sNroCPFPessoaFisica) <> Trim(sNroCPFCurric)) Then
			' Each pairwise comparison is made on trimmed CPFs. For example, "111", "111" and
			' "112" fail the second and third tests yet log only one entry. Three blank CPFs agree
			' and pass here, since the blank checks above have already reported them.
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Erro: Incompatibilidade de CPF's!" & vbNewLine & "Campo: NroCPFPessoa - Posição: 01 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: CPF's diferentes na linha corrente!")
			fValidaCadPes = False
		End If

		' NomeExtenso comes from the personal-data record at index 1, which is reported as
		' position 02.
		If Trim(sNomeExtenso) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: NomeExtenso - Posição: 02 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' Required date: a blank value, or one that IsDate6 rejects, fails. Unlike the optional
		' dates further down, a blank is not accepted.
		If Trim(sDataNascimento) = "" Or Not (IsDate6(sDataNascimento)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DataNascimento - Posição: 08 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida / Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		If Trim(sLocalNascimento) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: LocalNascimento - Posição: 09 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		If Trim(sEstadoNascimento) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: EstadoNascimento - Posição: 10 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' Val reads the leading number, so "0" and "1" pass, "2" fails as greater than 1, and a
		' blank fails the first test.
		If Trim(sSexo) = "" Or Val(sSexo) > 1 Or Val(sSexo) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: Sexo - Posição: 11 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório de 0 ou 1!")
			fValidaCadPes = False
		End If

		If Trim(sEstadoCivil) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: EstadoCivil - Posição: 12 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		If Trim(sNacionalidade) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: Nacionalidade - Posição: 13 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		If Trim(sDINumero) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DINumero - Posição: 14 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' The identity document's issue date is required in the same way as the birth date: blank
		' or rejected by IsDate6 fails.
		If Trim(sDIDataEmissao) = "" Or Not (IsDate6(sDIDataEmissao)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DIDataEmissao - Posição: 15 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida / Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		If Trim(sDIOrgaoEmissor) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DIOrgaoEmissor - Posição: 16 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' GrauInstrucao is at index 30, hence position 31 in the message.
		If Trim(sGrauInstrucao) = "" Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: GrauInstrucao - Posição: 31 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' Optional dates are tested with IsDate6 only when they are not blank, so a blank PIS
		' registration date passes.
		If Trim(sPISDataCadastramento) <> "" And Not (IsDate6(sPISDataCadastramento)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: PISDataCadastramento - Posição: 24 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		If Trim(sCTPSDtEmissao) <> "" And Not (IsDate6(sCTPSDtEmissao)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: CTPSDtEmissao - Posição: 29 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		If Trim(sCNHDtVencimento) <> "" And Not (IsDate6(sCNHDtVencimento)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: CNHDtVencimento - Posição: 34 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		' No blank test is needed here, because the "0" prefix gave the value a digit even when
		' the field was empty. "" becomes "0" and passes, "1" becomes "01" and passes, and "2"
		' becomes "02" and fails as greater than 1.
		If Not (IsNumeric6(sDoador)) Or Val(sDoador) > 1 Or Val(sDoador) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: Doador - Posição: 36 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		If Trim(sDataUltimaDoacao) <> "" And Not (IsDate6(sDataUltimaDoacao)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DataUltimaDoacao - Posição: 37 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		If Not (IsNumeric6(sNaturalizado)) Or Val(sNaturalizado) > 1 Or Val(sNaturalizado) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: Naturalizado - Posição: 40 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		' Accepts values from 0 to 2. The Trim test always holds because of the "0" prefix, so a
		' blank visa type arrives as "0" with value 0 and passes.
		If Trim(sTipoDeVisto) <> "" And ((Not (IsNumeric6(sTipoDeVisto)) Or Val(sTipoDeVisto) > 2 Or Val(sTipoDeVisto) < 0)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: TipoDeVisto - Posição: 42 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 1 ou 2!")
			fValidaCadPes = False
		End If

		If Trim(sDataVenctoVisto) <> "" And Not (IsDate6(sDataVenctoVisto)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DataVenctoVisto - Posição: 43 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		If Trim(sDataVenctoCTPS) <> "" And Not (IsDate6(sDataVenctoCTPS)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DataVenctoCTPS - Posição: 44 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		If Trim(sDataVenctoDI) <> "" And Not (IsDate6(sDataVenctoDI)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DataVenctoDI - Posição: 45 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		' Same 0-or-1 rule on the prefixed value as Doador, so a blank counts as 0.
		If Not (IsNumeric6(sCasadoBrasileiro)) Or Val(sCasadoBrasileiro) > 1 Or Val(sCasadoBrasileiro) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: CasadoBrasileiro - Posição: 46 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		If Trim(sDataChegada) <> "" And Not (IsDate6(sDataChegada)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DataChegada - Posição: 47 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Data Inválida!")
			fValidaCadPes = False
		End If

		' Because of the "0" prefix the non-blank test always holds, so the result depends only on
		' IsNumeric6 of the prefixed text. A blank height becomes "0".
		If Trim(sFisAltura) <> "" And Not (IsNumeric6(sFisAltura)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: FisAltura - Posição: 48 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sFisPeso) <> "" And Not (IsNumeric6(sFisPeso)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: FisPeso - Posição: 49 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sManequim) <> "" And Not (IsNumeric6(sManequim)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: Manequim - Posição: 52 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sNumeroCalcado) <> "" And Not (IsNumeric6(sNumeroCalcado)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: NumeroCalcado - Posição: 53 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		' Same 0-or-1 rule as Doador. The blank test never excludes anything here because of the
		' prefix.
		If Trim(sDeficFisico) <> "" And (Not (IsNumeric6(sDeficFisico)) Or Val(sDeficFisico) > 1 Or Val(sDeficFisico) < 0) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: DeficFisico - Posição: 54 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		If Trim(sNroCamisa) <> "" And Not (IsNumeric6(sNroCamisa)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: NroCamisa - Posição: 55 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sFumante) <> "" And (Not (IsNumeric6(sFumante)) Or Val(sFumante) > 1 Or Val(sFumante) < 0) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Pessoa física" & vbNewLine & "Campo: Fumante - Posição: 56 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		'Testar se o campo não está em branco
		If Trim(sCodCargoPretendido) = "" Or Len6(sCodCargoPretendido) > 8 Then
			' The code is required and may be at most 8 characters long, as measured by Len6 on
			' the trimmed value. A 9-character code fails and produces the combined message.
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: CodCargoPretendido - Posição: 02 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: O código deve ter no máximo 8 caracteres / Preenchimento Obrigatório!")
			fValidaCadPes = False
		End If

		' The alternative code is optional; only a non-blank one is held to the 8-character limit.
		If Trim(sCodCargoAlternativo) <> "" And Len6(sCodCargoAlternativo) > 8 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: CodCargoAlternativo - Posição: 03 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: O código deve ter no máximo 8 caracteres!")
			fValidaCadPes = False
		End If

		' The pay fields are prefixed with "0", so a blank becomes "0" and only the numeric test
		' matters.
		If Trim(sRemMinPretend) <> "" And Not (IsNumeric6(sRemMinPretend)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: RemMinPretend - Posição: 04 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sRemMaxPretend) <> "" And Not (IsNumeric6(sRemMaxPretend)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: RemMaxPretend - Posição: 05 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		' Empregado is only checked for being numeric, with no 0-or-1 range, unlike the flags that
		' follow it.
		If Trim(sEmpregado) <> "" And Not (IsNumeric6(sEmpregado)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: Empregado - Posição: 06 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		' The flags from here through VeiculoProprio must evaluate to 0 or 1 after the "0" prefix,
		' so a blank counts as 0.
		If Not (IsNumeric6(sDisponivelViagem)) Or Val(sDisponivelViagem) > 1 Or Val(sDisponivelViagem) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: DisponivelViagem - Posição: 07 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		If Not (IsNumeric6(sTransfCidade)) Or Val(sTransfCidade) > 1 Or Val(sTransfCidade) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: TransfCidade - Posição: 08 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		If Not (IsNumeric6(sTransfEstado)) Or Val(sTransfEstado) > 1 Or Val(sTransfEstado) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: TransfEstado - Posição: 09 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		If Not (IsNumeric6(sTransfPais)) Or Val(sTransfPais) > 1 Or Val(sTransfPais) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: TransfPais - Posição: 10 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		' ManterNoCadastro is at index 14, which is reported as position 15.
		If Not (IsNumeric6(sManterNoCadastro)) Or Val(sManterNoCadastro) > 1 Or Val(sManterNoCadastro) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: ManterNoCadastro - Posição: 15 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		' VeiculoProprio is read at index 15 in both layouts, matching position 16.
		If Not (IsNumeric6(sVeiculoProprio)) Or Val(sVeiculoProprio) > 1 Or Val(sVeiculoProprio) < 0 Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: VeiculoProprio - Posição: 16 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Preencher com 0 ou 1!")
			fValidaCadPes = False
		End If

		' Position 18 corresponds to index 17, where NotaConcurso sits in the layout with
		' FonteRecrutamento. In the other layout NotaConcurso is at index 16.
		If Trim(sNotaConcurso) <> "" And Not (IsNumeric6(sNotaConcurso)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: NotaConcurso - Posição: 18 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		' sPossuiCarro and the five fields after it already went through CShort, which sends text
		' it cannot convert to the handler. Reaching this check means the conversion succeeded.
		If Trim(sPossuiCarro) <> "" And Not (IsNumeric6(sPossuiCarro)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: PossuiCarro - Posição: 19 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sPossuiMoto) <> "" And Not (IsNumeric6(sPossuiMoto)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: PossuiMoto - Posição: 20 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sExerceAtivCarro) <> "" And Not (IsNumeric6(sExerceAtivCarro)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: ExerceAtivCarro - Posição: 21 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sExerceAtivMoto) <> "" And Not (IsNumeric6(sExerceAtivMoto)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: ExerceAtivMoto - Posição: 22 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sHabRegulCarro) <> "" And Not (IsNumeric6(sHabRegulCarro)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: HabRegulCarro - Posição: 23 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		If Trim(sHabRegulMoto) <> "" And Not (IsNumeric6(sHabRegulMoto)) Then
			oResumo.CR_GravaTexto(" ")
			oResumo.CR_GravaTexto("Dados do Candidato" & vbNewLine & "Campo: HabRegulMoto - Posição: 24 - Linha: " & CStr(lLinha))
			oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
			fValidaCadPes = False
		End If

		' Leaves before the handler label, so a successful run keeps its result instead of falling
		' into the error code.
		Exit Function
fValidaCadPes_Error:
		' Only error 9, a missing field, gets the message that names the record from sTitulo; any
		' other error shows just its number and text. In both cases the checks after the failing
		' step do not run, and report lines already written stay in the summary.
		fValidaCadPes = False
		If Err.Number = 9 Then
			Call MsgBox6("Dados para importação incompletos no arquivo de " & sTitulo & vbCrLf & Err.Number & " - " & ErrorToString(), MsgBoxStyle.Critical, "Importação de Curriculos (fValidaCadPes)")
		Else
			' Reached, for example, by the conversion error CShort raises on a non-numeric vehicle
			' field.
			Call MsgBox6(Err.Number & " - " & ErrorToString(), MsgBoxStyle.Critical, "Importação de Curriculos (fValidaCadPes)")
			Exit Function
			Resume
		End If

	End Function

End Class
