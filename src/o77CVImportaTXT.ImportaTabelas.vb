' Imports one person's curriculum detail rows from seven semicolon-delimited text files in
' mDirArqs into the matching CRL_ tables on mCnxDst, replacing the rows that person already had
' there. fImportaTabelas runs the sections in a fixed order: education, courses, experience,
' references, interests, other experience and specific knowledge. Each section runs only when its
' mTot counter is above zero. Each one deletes the person's rows, reads its file and keeps lines
' whose first field equals the CPF. It then validates those lines, builds a marked-up INSERT,
' translates it through CR77Lib.oSQL.CR_Traduz and executes the result. Validation messages go as
' text to oResumo, while translation failures, cancellation and runtime errors go to the class
' fields mCodErro, mMsgErro, mTipoErro and mFatal.
Imports System.IO
Imports VBLibrary.VB6Methods

Partial Friend Class o77CVImportaTXT
    Implements IDisposable

#Region "Funções Privadas"

    ''' <summary>
    ''' Imports every row for the person whose CPF is pCPF, writing pCodPessoa as the key of each
    ''' inserted row. Returns True only when every enabled section reads its file to the end. A
    ''' failed SQL translation, a user cancel or a runtime error stops the run at once and returns
    ''' False. Rows already written by earlier rows or earlier sections stay in place, since this
    ''' function opens no transaction of its own. The caller must have set the mTot counters,
    ''' mTotal, mGFlood, mDirArqs and mCnxDst before the call.
    ''' </summary>
    Private Function fImportaTabelas(ByVal pCPF As String, ByVal pCodPessoa As Integer) As Boolean

        ' Every runtime error in the method jumps to L1, including indexing past the end of a
        ' matching line that has too few fields. No section has its own handler, so an error in
        ' one section also skips all later sections.
        On Error GoTo L1

        'Variaveis
        Dim vSQL As String = ""
        ' vRet is the per-row validation flag: False lets the row be inserted, True means at least
        ' one check failed and the row is skipped.
        Dim vRet As Boolean = False
        ' Set to False first so that every Exit Function before the end returns False; only the
        ' statement just before the handler label sets True.
        fImportaTabelas = False
        Dim vCancela As Boolean
        ' vCols walks the split fields starting at index 1, because index 0 always holds the CPF
        ' used to pick the person's lines.
        Dim vCols As Short
        ' vTotProg is the progress step per inserted row, 100 divided by the section's counter,
        ' for example 25 when the counter is 4. vPerc is that step times vIndice, rounded into a
        ' Short.
        Dim vTotProg As Double
        Dim vPerc As Short
        ' vIndice restarts at 0 in every section and grows only when a row is about to be
        ' inserted. So NroSequencial runs 1, 2, 3 without gaps even when some matching lines fail
        ' validation.
        Dim vIndice As Short

        ' Holds field 0 of the current line, the CPF compared with pCPF.
        Dim IdCPF As String = ""

        ' The sPos variables roughly follow field positions in the files. Several are reused by
        ' later sections: sPos32 to sPos49, for instance, are loaded again in the reference,
        ' interest and other-experience sections. Each section therefore assigns every variable it
        ' uses before reading it, and a new section must do the same.
        Dim sPos02 As String = ""
        Dim sPos03 As String = ""
        Dim sPos04 As String = ""  'FE
        Dim sPos05 As String = ""
        Dim sPos06 As String = ""
        Dim sPos07 As String = ""
        Dim sPos08 As String = ""
        Dim sPos09 As String = ""
        Dim sPos10 As String = ""
        Dim sPos11 As String = ""
        Dim sPos12 As String = ""
        Dim sPos13 As String = ""
        Dim sPos14 As String = ""
        Dim sPos15 As String = ""
        Dim sPos16 As String = ""
        Dim sPos17 As String = ""
        Dim sPos18 As String = ""
        Dim sPos19 As String = ""
        Dim sPos20 As String = ""
        Dim sPos21 As String = ""
        Dim sPos22 As String = ""
        Dim sPos23 As String = ""
        Dim sPos24 As String = ""

        Dim sPos26 As String = "" 'CR

        Dim sPos27 As String = ""
        Dim sPos28 As String = ""
        Dim sPos29 As String = ""
        Dim sPos30 As String = ""
        Dim sPos31 As String = "" 'EX

        Dim sPos32 As String = ""
        Dim sPos33 As String = ""
        Dim sPos34 As String = ""
        Dim sPos35 As String = "" 'RF

        Dim sPos36 As String = ""
        Dim sPos37 As String = ""
        Dim sPos38 As String = "" 'AI

        Dim sPos39 As String = ""
        Dim sPos40 As String = ""
        Dim sPos41 As String = ""
        Dim sPos42 As String = ""
        Dim sPos43 As String = ""
        Dim sPos44 As String = ""
        Dim sPos45 As String = ""
        Dim sPos46 As String = ""
        Dim sPos47 As String = "" 'OE

        Dim sPos48 As String = ""
        Dim sPos49 As String = ""
        Dim sPos51 As String = ""
        Dim sPos52 As String = ""
        Dim sPos53 As String = ""
        Dim sPos54 As String = ""
        Dim sPos55 As String = ""
        Dim sPos56 As String = ""
        Dim sPos57 As String = ""
        Dim sPos58 As String = ""
        Dim sPos59 As String = ""
        Dim sPos60 As String = "" 'CE

        ' Sequencial is used only in the oResumo messages. It is vIndice + 1, the number the row
        ' would get, not its line number in the file. Example: with rows one and two inserted, a
        ' failing third row reports Linha 3, and a further failing row also reports Linha 3
        ' because vIndice did not move.
        Dim Sequencial As Integer

        ' Holds the fields of the current line after splitting on semicolons, so a semicolon
        ' inside a value shifts every later field by one position.
        Dim vRegs() As String
        ' One reader is reused by all sections; each section opens its own file into it and closes
        ' it after its loop.
        Dim vObj As StreamReader

        'FE
        If mTotFE > 0 Then
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotFE)
            'atualizar msg de fase
            mFase = "Fase: importando Formação Escolar..."
            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa=" & pCodPessoa
            ' The person's old rows are deleted before the file is read, and every section does
            ' the same. So if no line matches the CPF, or every matching line fails validation,
            ' the table is left with no rows for this person. pCodPessoa is concatenated straight
            ' into this statement, without the CR_Traduz step used for inserts.
            mCnxDst.Execute(vSQL)
            vRet = False

            'Passar registro na nova
            vIndice = 0

            ' The path is mDirArqs followed directly by the file name, so mDirArqs must already
            ' end with a path separator.
            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_FORMACAO_ESCOLAR.TXT")
            ' The whole file is scanned on every call and other people's lines are read and
            ' skipped, so the time grows with the file's size, not with the person's row count.
            Do While vObj.EndOfStream = False

                ' mBufferFE is a class field, so after the loop it still holds the last line read
                ' from the file.
                mBufferFE = vObj.ReadLine
                'fqualificar dados a serem inseridos
                vRegs = mBufferFE.Split(";")

                ' Split always returns at least one element, so index 0 exists even for an empty
                ' line; later indexes exist only when the line has enough semicolons.
                IdCPF = Trim(vRegs(0))

                ' Matching is plain text equality after trimming both sides: " 123 " matches
                ' "123", but any difference in punctuation or leading zeros does not. Non-matching
                ' lines get no validation, no message and no DoEvents6 call.
                If Trim(IdCPF) = Trim(pCPF) Then
                    ' Reset for each matching row so that a bad row does not block the rows after
                    ' it.
                    vRet = False

                    ' Education lines need 24 fields, index 0 to 23. A matching line with fewer
                    ' fields fails at the first missing index and goes to L1.
                    vCols = 1
                    sPos02 = Trim(vRegs(vCols)) 'DenominCurso
                    vCols = vCols + 1
                    sPos03 = Trim(vRegs(vCols)) 'CodNivelCurso
                    vCols = vCols + 1
                    sPos04 = Trim(vRegs(vCols)) 'Entidade
                    vCols = vCols + 1
                    sPos05 = Trim(vRegs(vCols)) 'Cidade 
                    vCols = vCols + 1
                    sPos06 = Trim(vRegs(vCols)) 'Estado
                    vCols = vCols + 1
                    sPos07 = Trim(vRegs(vCols)) 'Pais
                    vCols = vCols + 1
                    sPos08 = Trim(vRegs(vCols)) 'DataInicio
                    vCols = vCols + 1
                    sPos09 = Trim(vRegs(vCols)) 'DataTermino
                    vCols = vCols + 1
                    ' The "0" prefix turns an empty field into "0", so IsNumeric6 and Val always
                    ' get a number. For example, "" becomes "0", and "3" becomes "03", whose Val
                    ' is still 3. The same prefix is used on the other numeric fields below.
                    sPos10 = "0" & Trim(vRegs(vCols)) 'Situacao
                    vCols = vCols + 1
                    sPos11 = Trim(vRegs(vCols)) 'Observacao
                    vCols = vCols + 1
                    sPos12 = Trim(vRegs(vCols)) 'GrauInstrucao
                    vCols = vCols + 1
                    sPos13 = Trim(vRegs(vCols)) 'Enfase
                    vCols = vCols + 1
                    sPos14 = "0" & Trim(vRegs(vCols)) 'Status
                    vCols = vCols + 1
                    sPos15 = Trim(vRegs(vCols)) 'GrupoCursos
                    vCols = vCols + 1
                    sPos16 = Trim(vRegs(vCols)) 'CodCurso
                    vCols = vCols + 1
                    sPos17 = Trim(vRegs(vCols)) 'DataInterrupcao
                    vCols = vCols + 1
                    sPos18 = "0" & Trim(vRegs(vCols)) 'InstitPublicaPrivada
                    vCols = vCols + 1
                    sPos19 = "0" & Trim(vRegs(vCols)) 'PeriodoMTN
                    vCols = vCols + 1
                    sPos20 = "0" & Trim(vRegs(vCols)) 'IdBolsa
                    vCols = vCols + 1
                    sPos21 = "0" & Trim(vRegs(vCols)) 'PercBolsa
                    vCols = vCols + 1
                    sPos22 = "0" & Trim(vRegs(vCols)) 'IdAjFund
                    vCols = vCols + 1
                    sPos23 = "0" & Trim(vRegs(vCols)) 'PercAjFund
                    vCols = vCols + 1
                    sPos24 = Trim(vRegs(vCols)) 'FaseCurso

                    'Validar Campos Obrigatórios
                    Sequencial = vIndice + 1
                    If Trim(sPos02) = "" Then
                        ' mCodErro is reset to 0 only here, and only when DenominCurso is empty.
                        ' It is the one required text field of this section.
                        mCodErro = 0
                        ' Any failed check sets vRet, and vRet blocks the insert below. vRet is
                        ' reset for each row.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: DenominCurso - Posição: 02 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
                    End If

                    'Validar  Tamanhos dos Campos
                    If Len6(Trim(sPos03)) > 2 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: CodNivelCurso - Posição: 03 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 02 Caracteres!")
                    End If

                    ' Estado, like CodNivelCurso just before it, is limited to 2 characters after
                    ' trimming. Both values are later passed to fCriticaReferencial, which is
                    ' called only for rows that pass every check.
                    If Len6(Trim(sPos06)) > 2 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: Estado - Posição: 06 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 02 Caracteres!")
                    End If

                    'Validar Datas
                    If Trim(sPos08) <> "" Then
                        ' Start and end dates are optional: an empty value skips the IsDate6 test.
                        ' At insert time IsDate6 rejects the empty value, so it is written
                        ' unformatted as empty text.
                        If Not IsDate6(sPos08) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: DataInicio - Posição: 08 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                        End If
                    End If

                    If Trim(sPos09) <> "" Then
                        If Not IsDate6(sPos09) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: DataTermino - Posição: 09 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                        End If
                    End If

                    ' Situacao must be 1 to 4. The "0" prefix turns an empty field into "0", which
                    ' is below 1, so this check also makes the field required. Example: "2"
                    ' becomes "02", Val 2, and is accepted; "5" becomes "05" and is rejected.
                    If Not IsNumeric6(sPos10) Or Val(sPos10) < 1 Or Val(sPos10) > 4 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: Situacao - Posição: 10 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente números de 1 a 4 / Preenchimento Obrigatório!")
                    End If

                    'Validar  Tamanhos dos Campos
                    If Len6(Trim(sPos12)) > 2 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: GrauInstrucao - Posição: 12 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 02 Caracteres!")
                    End If

                    'Validar valores dos Campos
                    If Not IsNumeric6(sPos14) Or Val(sPos14) <> 1 Then
                        ' Reached when Status is not exactly 1; an empty field, which the prefix
                        ' turned into "0", lands here too.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: Status - Posição: 14 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Campo deve ser Fixo = 1!")
                    End If

                    'Validar  Tamanhos dos Campos
                    If Len6(Trim(sPos15)) > 10 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: Status - Posição: 15 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 10 Caracteres!")
                    End If

                    If Len6(Trim(sPos16)) > 10 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: CodCurso - Posição: 16 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 10 Caracteres!")
                    End If

                    ' DataInterrupcao is checked only for length, not with IsDate6. At insert, a
                    ' value that IsDate6 accepts is reformatted and any other value is stored as
                    ' given.
                    If Len6(Trim(sPos17)) > 10 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: DataInterup - Posição: 17 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 10 Caracteres!")
                    End If

                    'Validar valores dos Campos
                    If Not IsNumeric6(sPos18) Or Val(sPos18) < 0 Or Val(sPos18) > 2 Then
                        ' The check accepts InstitPublicaPrivada values 0 to 2, so an empty field,
                        ' made "0" by the prefix, passes.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: sInstPublPriv - Posição: 18 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente números de 1 a 2!")
                    End If

                    ' PeriodoMTN accepts 0 to 3 and IdBolsa, in the next check, 0 to 1; empty
                    ' values pass as 0 for the same prefix reason.
                    If Not IsNumeric6(sPos19) Or Val(sPos19) < 0 Or Val(sPos19) > 3 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: PeriodoMTN - Posição: 19 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente números de 1 a 3!")
                    End If

                    If Not IsNumeric6(sPos20) Or Val(sPos20) < 0 Or Val(sPos20) > 1 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: Bolsa - Posição: 20 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente números de 0 a 1!")
                    End If

                    ' PercBolsa always carries the "0" prefix, so it is never empty and the
                    ' numeric test always runs. There is no range limit: "150" becomes "0150" and
                    ' passes.
                    If Trim(sPos21) <> "" Then
                        If Not IsNumeric6(sPos21) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: BolsaPerct - Posição: 21 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                        End If
                    End If

                    ' IdAjFund, like IdBolsa, accepts only 0 or 1. PercAjFund below follows the
                    ' same always-run numeric test as PercBolsa, with no range limit.
                    If Not IsNumeric6(sPos22) Or Val(sPos22) < 0 Or Val(sPos22) > 1 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: AjudFund - Posição: 22 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente números de 0 a 1!")
                    End If

                    If Trim(sPos23) <> "" Then
                        If Not IsNumeric6(sPos23) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: AjudFundPerct - Posição: 23 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                        End If
                    End If

                    'Validar Tamanhos dos Campos
                    If Len6(Trim(sPos24)) > 10 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Formação Escolar" & vbNewLine & "Campo: FaseCurso - Posição: 24 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 10 Caracteres!")
                    End If

                    'Se nao ocorreu Erro na Validação inserir no Banco
                    If vRet = False Then

                        ' Incremented before the SQL is built because the new value is this row's
                        ' NroSequencial. If the translation then fails, the method exits, so a
                        ' consumed number is never reused.
                        vIndice = vIndice + 1

                        'Montar SQL 
                        vSQL = "INSERT INTO CRL_FORMACAO_ESCOLAR (CodPessoa, NroSequencial, NomeCurso, "
                        ' The column list has 28 names, and the VALUES part supplies them in
                        ' exactly this order. Andamento, TipoInstituicao and Periodo get a literal
                        ' NULL. A new column must be added to both lists at the same position.
                        vSQL = vSQL & "CodNivelCurso, Entidade, Cidade, Estado, Pais, DataInicio, DataTermino, "
                        ' Dates that IsDate6 accepts are written through Format6 with the
                        ' "dd/mm/yyyy" pattern inside $[ ]; other date values, including empty
                        ' ones, are written unchanged.
                        vSQL = vSQL & "Situacao, Observacao, GrauInstrucao, Enfase, Status, Andamento, "
                        ' For CodNivelCurso, Estado, GrauInstrucao and FaseCurso, the stored value
                        ' is whatever fCriticaReferencial returns for the given selector and
                        ' field. The third argument names the field and file, except for
                        ' FaseCurso, which passes an empty text.
                        vSQL = vSQL & "GrupoCursos, CodCurso, DataInterrupcao, TipoInstituicao, InstitPublicaPrivada, "
                        ' In the VALUES text, numbers follow a % sign and text sits between $[ and
                        ' ]. Each piece closes the previous value's bracket before opening its
                        ' own, so pieces cannot be moved or dropped singly without fixing their
                        ' neighbours. Several numeric values get a further 0 written in front, so
                        ' Situacao "2", already "02", goes out as %002; Status is written without
                        ' it.
                        vSQL = vSQL & "Periodo, PeriodoMTN, IdBolsa, PercBolsa, IdAjFund, PercAjFund, FaseCurso) VALUES ("
                        'CodPessoa
                        vSQL = vSQL & "%" & pCodPessoa
                        'NroSequencial
                        vSQL = vSQL & ",%" & vIndice
                        'NomeCurso
                        vSQL = vSQL & ",$[" & sPos02
                        'CodNivelCurso
                        vSQL = vSQL & "],$[" & fCriticaReferencial(2, sPos03, " - Campo: CodNivelCurso - Arquivo: CRL_FORMACAO_ESCOLAR.TXT")
                        'Entidade
                        vSQL = vSQL & "],$[" & sPos04
                        'Cidade
                        vSQL = vSQL & "],$[" & sPos05
                        'Estado
                        vSQL = vSQL & "],$[" & fCriticaReferencial(1, sPos06, " - Campo: Estado - Arquivo: CRL_FORMACAO_ESCOLAR.TXT")
                        'Pais
                        vSQL = vSQL & "],$[" & sPos07
                        'DataInicio
                        vSQL = vSQL & "],$[" & If(IsDate6(sPos08), Format6(sPos08, "dd/mm/yyyy", 0, 0), sPos08)
                        'DataTermino
                        vSQL = vSQL & "],$[" & If(IsDate6(sPos09), Format6(sPos09, "dd/mm/yyyy", 0, 0), sPos09)
                        'Situação
                        vSQL = vSQL & "],%" & 0 & sPos10
                        'Observacao
                        vSQL = vSQL & ",$[" & sPos11
                        'GrauInstrucao
                        vSQL = vSQL & "],$[" & fCriticaReferencial(4, sPos12, " - Campo: GrauInstrucao - Arquivo: CRL_FORMACAO_ESCOLAR.TXT")
                        'Enfase
                        vSQL = vSQL & "],$[" & sPos13
                        'Status
                        vSQL = vSQL & "],%" & sPos14
                        'Andamento
                        vSQL = vSQL & ",NULL"
                        'GrupoCursos
                        vSQL = vSQL & ",$[" & sPos15 & "]"
                        'CodCurso
                        vSQL = vSQL & ",$[" & sPos16 & "]"
                        'DataInterrupcao
                        vSQL = vSQL & ",$[" & If(IsDate6(sPos17), Format6(sPos17, "dd/mm/yyyy", 0, 0), sPos17) & "]"
                        'TipoInstituicao
                        vSQL = vSQL & ",NULL"
                        'InstitPublicaPrivada
                        vSQL = vSQL & ",%" & 0 & sPos18
                        'Periodo
                        vSQL = vSQL & ",NULL"
                        'PeriodoMTN
                        vSQL = vSQL & ",%" & 0 & sPos19
                        'IdBolsa
                        vSQL = vSQL & ",%" & 0 & sPos20
                        'PercBolsa
                        vSQL = vSQL & ",%" & 0 & sPos21
                        'IdAjFund
                        vSQL = vSQL & ",%" & 0 & sPos22
                        'PercAjFund
                        vSQL = vSQL & ",%" & 0 & sPos23
                        'FaseCurso
                        vSQL = vSQL & ",$[" & fCriticaReferencial(8, sPos24, "") & "])"

                        'Valida SQL
                        With CR77Lib.oSQL
                            ' CR_Traduz receives the marked-up text, and when it returns True the
                            ' text in CR_SQLGerado is what gets executed. When it returns False,
                            ' its message and the generated text go to mMsgErro with code 1019 as
                            ' a table error. The function then returns False at once, and every
                            ' section uses this same rule.
                            If .CR_Traduz(vSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                                Exit Function
                            End If
                        End With

                        'Totalização barra de progresso - iniciação de variaveis
                        vPerc = (vTotProg * vIndice)
                        ' vPerc is a Short, so the Double product is rounded on assignment. With a
                        ' counter of 3 the step is 33.33…, giving 33, 67 and 100. The clamp keeps
                        ' the value at 100 when vIndice grows past the counter.
                        If vPerc > 100 Then
                            vPerc = 100
                        End If
                        ' mTotal and mGFlood are passed through unchanged; vIndice here counts
                        ' only the rows inserted in the current section. After the event,
                        ' DoEvents6 runs before vCancela is read. DoEvents6 runs again after the
                        ' row's block, also for matching rows that failed validation.
                        RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                        'Processar eventos de controle do form
                        DoEvents6()

                        'Interrupção do Usuario
                        If vCancela = True Then
                            ' vCancela is not assigned anywhere else in this method, so only the
                            ' Progresso call can set it. A cancel records code 140 as a warning,
                            ' sets mFatal and returns False, and rows already inserted stay in the
                            ' tables.
                            mCodErro = 140
                            mMsgErro = "Processo interrompido pelo usuário"
                            mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                            mFatal = True
                            Exit Function
                        End If


                    End If 'dos Validação da Formação Escolar

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'fim da inserção da Tabela FE
            vObj.Close()

        End If

        'CR
        If mTotCR > 0 Then
            ' The course section repeats the education pattern on CRL_CURSO.TXT. Its matching
            ' lines need 13 fields, index 0 to 12.
            vRet = False
            'atualizar msg de fase
            mFase = "Fase: importando Cursos..."
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotCR)
            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_CURSO WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(vSQL)

            'Passar registro na nova
            vIndice = 0

            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_CURSO.TXT")
            Do While vObj.EndOfStream = False

                ' As with mBufferFE, this class field keeps the last course line after the loop.
                mBufferCR = vObj.ReadLine
                'qualificar dados a serem inseridos

                vRegs = mBufferCR.Split(";")

                IdCPF = Trim(vRegs(0))

                If Trim(IdCPF) = Trim(pCPF) Then
                    vRet = False

                    vCols = 1
                    sPos26 = Trim(vRegs(vCols)) 'CursoData
                    vCols = vCols + 1
                    sPos27 = Trim(vRegs(vCols)) 'CursoTermino
                    vCols = vCols + 1
                    sPos28 = Trim(vRegs(vCols)) 'CursoDenominacao
                    vCols = vCols + 1
                    sPos29 = Trim(vRegs(vCols)) 'CodArea
                    vCols = vCols + 1
                    sPos30 = Trim(vRegs(vCols)) 'DenominEntidCurso
                    vCols = vCols + 1
                    sPos31 = Trim(vRegs(vCols)) 'EntidCidade
                    vCols = vCols + 1
                    sPos32 = Trim(vRegs(vCols)) 'EntidEstado
                    vCols = vCols + 1
                    sPos33 = Trim(vRegs(vCols)) 'EntidPais
                    vCols = vCols + 1
                    ' CargaHoraria gets the "0" prefix, so its later emptiness test always passes
                    ' on to the numeric test; "40" becomes "040".
                    sPos34 = "0" & Trim(vRegs(vCols)) 'sCargaHorariaCurso
                    vCols = vCols + 1
                    ' IdSituacaoCurso is taken without the "0" prefix, so an empty value reaches
                    ' its range check unchanged.
                    sPos35 = Trim(vRegs(vCols)) 'IdSituacaoCurso
                    vCols = vCols + 1
                    sPos36 = Trim(vRegs(vCols)) 'sObserva
                    vCols = vCols + 1
                    ' Status gets the prefix and is later compared through Val alone, with no
                    ' IsNumeric6 test: "1" becomes "01", Val 1, and is accepted, while an empty
                    ' field becomes "0" and is rejected.
                    sPos37 = "0" & Trim(vRegs(vCols)) 'sStatusCurso

                    Sequencial = vIndice + 1

                    'Validar Campos Obrigatórios
                    If Not IsDate6(sPos26) Then
                        ' The start date is required: the IsDate6 test runs even on an empty
                        ' value, so an empty or unreadable start date blocks the row.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: FaseCurso - Posição: 02 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Data Inválida! / Preenchimento Obrigatório!")
                    End If

                    ' The end date is optional and is tested only when present.
                    If Trim(sPos27) <> "" Then
                        If Not IsDate6(sPos27) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: DataTermino - Posição: 03 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Data Inválida!")
                        End If
                    End If

                    If Trim(sPos28) = "" Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: DenominCurso - Posição: 04 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
                    End If

                    'Validar  Tamanhos dos Campos
                    If Len6(Trim(sPos29)) > 3 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: CodArea - Posição: 05 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 03 Caracteres!")
                    End If

                    ' Estado is limited to 2 characters here, as in the education section;
                    ' CodArea, checked just before, is limited to 3.
                    If Len6(Trim(sPos32)) > 2 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: Estado - Posição: 08 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 02 Caracteres!")
                    End If

                    'Validar  Tamanhos dos Campos
                    If Trim(sPos34) <> "" Then
                        If Not IsNumeric6(sPos34) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: CargaHoraria - Posição: 10 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                        End If
                    End If

                    ' This section's Situacao accepts 0 to 2.
                    If Not IsNumeric6(sPos35) Or Val(sPos35) < 0 Or Val(sPos35) > 2 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: Situacao - Posição: 11 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente números de 0 a 2!")
                    End If

                    'Validar valores dos Campos
                    If Val(sPos37) <> 1 Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados dos Cursos" & vbNewLine & "Campo: Status - Posição: 13 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Campo deve ser Fixo = 1!")
                    End If

                    'Se nao ocorreu Erro na Validação inserir no Banco
                    If vRet = False Then

                        vIndice = vIndice + 1

                        'Montar SQL 
                        vSQL = "INSERT INTO CRL_CURSO (CodPessoa, NroSequencial, DataInicio, DataTermino, Denominacao, "
                        ' The course insert has 14 columns in the listed order. Dates are text
                        ' inside $[ ], CargaHoraria and Situacao get an extra 0 in front, and
                        ' Status is written as it is. CodArea and Estado are replaced by what
                        ' fCriticaReferencial returns for selectors 0 and 1.
                        vSQL = vSQL & "CodArea, Entidade, Cidade, Estado, Pais, CargaHoraria, Situacao ,Observacao, Status)"
                        vSQL = vSQL & " VALUES ("
                        'CodPessoa
                        vSQL = vSQL & "%" & pCodPessoa
                        'NroSequencial
                        vSQL = vSQL & ",%" & vIndice
                        'DataInicio
                        vSQL = vSQL & ",$[" & If(IsDate6(sPos26), Format6(sPos26, "dd/mm/yyyy", 0, 0), sPos26)
                        'DataTermino
                        vSQL = vSQL & "],$[" & If(IsDate6(sPos27), Format6(sPos27, "dd/mm/yyyy", 0, 0), sPos27)
                        'Denominacao do Curso
                        vSQL = vSQL & "],$[" & sPos28
                        'CodArea 
                        vSQL = vSQL & "],$[" & fCriticaReferencial(0, sPos29, " - Campo: CodArea - Arquivo: CRL_CURSO.TXT")
                        'Entidade
                        vSQL = vSQL & "],$[" & sPos30
                        'Cidade
                        vSQL = vSQL & "],$[" & sPos31
                        'Estado
                        vSQL = vSQL & "],$[" & fCriticaReferencial(1, sPos32, " - Campo: Estado - Arquivo: CRL_CURSO.TXT")
                        'Pais
                        vSQL = vSQL & "],$[" & sPos33
                        'CargaHoraria
                        vSQL = vSQL & "],%" & 0 & sPos34
                        'Situação
                        vSQL = vSQL & ",%" & 0 & sPos35
                        'Observação
                        vSQL = vSQL & ",$[" & sPos36 & "],"
                        'Status
                        vSQL = vSQL & "%" & sPos37 & ")"

                        'Valida SQL
                        With CR77Lib.oSQL
                            ' Same translation rule as in the education section: on failure, code
                            ' 1019 and an immediate return of False.
                            If .CR_Traduz(vSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                                Exit Function
                            End If
                        End With

                        'Totalização barra de progresso - iniciação de variaveis
                        vPerc = (vTotProg * vIndice)
                        ' Same rounding and clamp as in the education section, using the course
                        ' counter.
                        If vPerc > 100 Then
                            vPerc = 100
                        End If
                        RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                        'Processar eventos de controle do form
                        DoEvents6()

                        'Interrupção do Usuario
                        If vCancela = True Then
                            mCodErro = 140
                            mMsgErro = "Processo interrompido pelo usuário"
                            mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                            mFatal = True
                            Exit Function
                        End If

                    End If 'validação do Cursos                     

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'fim da inserção da tabela CR
            vObj.Close()

        End If

        'EX
        If mTotEX > 0 Then
            ' The experience section needs 12 fields, index 0 to 11. Matching rows must have
            ' CodArea of at most 3 characters, a company, a job title, a city and a valid
            ' admission date.
            vRet = False
            'atualizar msg de fase
            mFase = "Fase: importando Experiências..."
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotEX)
            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_EXPERIENCIA WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(vSQL)

            'Passar registro na nova
            vIndice = 0

            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_EXPERIENCIA.TXT")
            Do While vObj.EndOfStream = False

                ' This class field holds the last experience line after the loop.
                mBufferEX = vObj.ReadLine
                'qualificar dados a serem inseridos

                vRegs = mBufferEX.Split(";")

                IdCPF = Trim(vRegs(0))

                If Trim(IdCPF) = Trim(pCPF) Then
                    vRet = False

                    vCols = 1
                    sPos39 = Trim(vRegs(vCols)) 'CodArea
                    vCols = vCols + 1
                    sPos40 = Trim(vRegs(vCols)) 'ExpNomeEmpresa
                    vCols = vCols + 1
                    sPos41 = Trim(vRegs(vCols)) 'ExpNomeCargo
                    vCols = vCols + 1
                    sPos42 = Trim(vRegs(vCols)) 'ExpCidade
                    vCols = vCols + 1
                    sPos43 = Trim(vRegs(vCols)) 'ExpEstado
                    vCols = vCols + 1
                    sPos44 = Trim(vRegs(vCols)) 'ExpPais
                    vCols = vCols + 1
                    sPos45 = Trim(vRegs(vCols)) 'DataAdmissao
                    vCols = vCols + 1
                    sPos46 = Trim(vRegs(vCols)) 'DataSaida
                    vCols = vCols + 1
                    sPos47 = Trim(vRegs(vCols)) 'MotivoSaida
                    vCols = vCols + 1
                    sPos48 = Trim(vRegs(vCols)) 'Observacao
                    vCols = vCols + 1
                    ' Status goes through Val and CDbl and is stored back in a String. "1" stays
                    ' "1", while "" and non-numeric text become "0", so only a value of 1 passes
                    ' the check below.
                    sPos49 = CDbl(Val(Trim(vRegs(vCols)))) 'Status

                    Sequencial = vIndice + 1

                    'Validar Campos Obrigatórios
                    If Trim(sPos39) = "" Or (Len6(Trim(sPos39)) > 3) Then
                        ' CodArea is required and at most 3 characters; both conditions share one
                        ' message.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: CodArea - Posição: 02 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 03 Caracteres! / Preenchimento Obrigatório!")
                    End If

                    If Trim(sPos40) = "" Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: NomeEmpresa - Posição: 03 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
                    End If

                    If Trim(sPos41) = "" Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: DenominacaoCargo - Posição: 04 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
                    End If

                    If Trim(sPos42) = "" Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: Cidade - Posição: 05 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Preenchimento Obrigatório!")
                    End If

                    ' Estado is optional here; only a non-empty value is length-checked.
                    If Trim(sPos43) <> "" Then
                        If Len6(Trim(sPos43)) > 2 Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: Estado - Posição: 06 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 02 Caracteres!")
                        End If
                    End If

                    'Validar Datas
                    If Not IsDate6(sPos45) Then
                        ' DataAdmissao is required: IsDate6 runs even on an empty value.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: DataAdmissao - Posição: 08 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                    End If

                    ' DataSaida is optional and tested only when present.
                    If Trim(sPos46) <> "" Then
                        If Not IsDate6(sPos46) Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: DataSaida - Posição: 09 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: Informar somente valores numéricos!")
                        End If
                    End If

                    ' MotivoSaida is optional and limited to 3 characters; fCriticaReferencial
                    ' with selector 3 gives the stored value.
                    If Trim(sPos47) <> "" Then
                        If Len6(Trim(sPos47)) > 3 Then
                            vRet = True
                            oResumo.CR_GravaTexto(" ")
                            oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: MotivoSaida - Posição: 10 - Linha: " & Sequencial)
                            oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 03 Caracteres!")
                        End If
                    End If

                    'Validar valores dos Campos
                    If Not IsNumeric6(sPos49) Or Val(sPos49) <> 1 Then
                        ' IsNumeric6 here sees the text produced by the Val conversion, so in
                        ' practice only the value matters and it must be exactly 1.
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados Experiência" & vbNewLine & "Campo: MotivoSaida - Posição: 12 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Campo deve ser Fixo = 1!")
                    End If

                    'Se nao ocorreu Erro na Validação inserir no Banco
                    If vRet = False Then

                        vIndice = vIndice + 1

                        'Montar SQL 
                        vSQL = "INSERT INTO CRL_EXPERIENCIA "
                        ' The experience insert lists 18 columns. Unlike the other sections, the
                        ' dates are written after an @ sign instead of inside $[ ]. Status sits
                        ' between Observacao and Observacao1, so the value order must follow this
                        ' list exactly.
                        vSQL = vSQL & "("
                        vSQL = vSQL & "CodPessoa"
                        vSQL = vSQL & ",NroSequencial"
                        vSQL = vSQL & ",CodArea"
                        vSQL = vSQL & ",NomeEmpresa"
                        vSQL = vSQL & ",NomeCargo"
                        vSQL = vSQL & ",Cidade"
                        vSQL = vSQL & ",Estado"
                        vSQL = vSQL & ",Pais"
                        vSQL = vSQL & ",DataAdmissao"
                        vSQL = vSQL & ",DataSaida"
                        vSQL = vSQL & ",CodMotivoSaida"
                        vSQL = vSQL & ",Observacao"
                        vSQL = vSQL & ",Status"
                        ' Observacao is spread over six columns: characters 1-255 go to
                        ' Observacao, then 250 each to Observacao1 through Observacao5 (256-505,
                        ' 506-755, 756-1005, 1006-1255, 1256-1505). A 600-character text fills
                        ' 255, 250 and 95 characters, leaving the last three columns empty.
                        ' Characters past 1505 are not written.
                        vSQL = vSQL & ",Observacao1"
                        vSQL = vSQL & ",Observacao2"
                        vSQL = vSQL & ",Observacao3"
                        vSQL = vSQL & ",Observacao4"
                        vSQL = vSQL & ",Observacao5"
                        vSQL = vSQL & ")"
                        vSQL = vSQL & " VALUES "
                        vSQL = vSQL & "("
                        'CodPessoa
                        vSQL = vSQL & "%" & pCodPessoa
                        'NroSequencial
                        vSQL = vSQL & ",%" & vIndice
                        'CodArea
                        vSQL = vSQL & ",$[" & fCriticaReferencial(0, sPos39, " - Campo: CodArea - Arquivo: CRL_EXPERIENCIA.TXT") & "]"
                        'NomeEmpresa
                        vSQL = vSQL & ",$[" & sPos40 & "]"
                        'NomeCargo
                        vSQL = vSQL & ",$[" & sPos41 & "]"
                        'Cidade
                        vSQL = vSQL & ",$[" & sPos42 & "]"
                        'Estado
                        vSQL = vSQL & ",$[" & fCriticaReferencial(1, sPos43, " - Campo: Estado - Arquivo: CRL_EXPERIENCIA.TXT") & "]"
                        'Pais
                        vSQL = vSQL & ",$[" & sPos44 & "]"
                        'DataAdmissao
                        vSQL = vSQL & ",@" & If(IsDate6(sPos45), Format6(sPos45, "dd/mm/yyyy", 0, 0), sPos45)
                        'DataSaida
                        If (sPos46) = "" Then
                            ' Only an empty DataSaida gives NULL; the value was trimmed when read,
                            ' so spaces alone also count as empty.
                            vSQL = vSQL & ",NULL"
                        Else
                            ' A DataSaida that fails IsDate6 never gets here, because validation
                            ' already blocked the row, so this branch always writes a formatted
                            ' date.
                            vSQL = vSQL & ",@" & If(IsDate6(sPos46), Format6(sPos46, "dd/mm/yyyy", 0, 0), sPos46)
                        End If
                        'CodMotivoSaida
                        vSQL = vSQL & ",$[" & fCriticaReferencial(3, sPos47, " - Campo: MotivoSaida - Arquivo: CRL_EXPERIENCIA.TXT") & "]"
                        'Observacao
                        vSQL = vSQL & ",$[" & Mid(sPos48, 1, 255) & "]"
                        'Status
                        vSQL = vSQL & ",%" & sPos49
                        'Observacao1
                        vSQL = vSQL & ",$[" & Mid(sPos48, 256, 250) & "]"
                        'Observacao2
                        vSQL = vSQL & ",$[" & Mid(sPos48, 506, 250) & "]"
                        'Observacao3
                        vSQL = vSQL & ",$[" & Mid(sPos48, 756, 250) & "]"
                        'Observacao4
                        vSQL = vSQL & ",$[" & Mid(sPos48, 1006, 250) & "]"
                        'Observacao5
                        vSQL = vSQL & ",$[" & Mid(sPos48, 1256, 250) & "]"

                        ' Closes the VALUES list; the text then goes through the same translation
                        ' and exit rule as the other sections.
                        vSQL = vSQL & ")"


                        'Valida SQL
                        With CR77Lib.oSQL
                            If .CR_Traduz(vSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                                Exit Function
                            End If
                        End With

                        'Totalização barra de progresso - iniciação de variaveis
                        vPerc = (vTotProg * vIndice)
                        If vPerc > 100 Then
                            vPerc = 100
                        End If
                        RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                        'Processar eventos de controle do form
                        DoEvents6()

                        'Interrupção do Usuario
                        If vCancela = True Then
                            mCodErro = 140
                            mMsgErro = "Processo interrompido pelo usuário"
                            mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                            mFatal = True
                            Exit Function
                        End If


                    End If 'da Validação da Experiência

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'fim da inserção da Experiência
            vObj.Close()

        End If 'da Importação de Experiência

        'RF
        If mTotRF > 0 Then
            'controle de erro de validação
            vRet = False

            'atualizar msg de fase
            mFase = "Fase: importando Referências..."
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotRF)

            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_REFERENCIA WHERE CodPessoa=" & pCodPessoa
            ' The reference section has no validation. vRet is cleared once before the loop and
            ' never set, so every matching line is inserted.
            mCnxDst.Execute(vSQL)

            'Inicialiar controle da sequencia
            vIndice = 0

            'importar tabela
            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_REFERENCIA.TXT")
            Do While vObj.EndOfStream = False

                ' This class field holds the last reference line after the loop.
                mBufferRF = vObj.ReadLine
                'qualificar dados a serem inseridos
                vRegs = mBufferRF.Split(";")

                IdCPF = Trim(vRegs(0))

                ' Reference lines need 7 fields, index 0 to 6. Because nothing is validated,
                ' NroSequencial follows the matching lines one for one, and Sequencial is not
                ' used.
                If Trim(IdCPF) = Trim(pCPF) Then

                    vCols = 1
                    ' These reuse sPos32 to sPos37, which the course and experience sections
                    ' loaded with other fields; all six are assigned before use.
                    sPos32 = Trim(vRegs(vCols)) 'NomeReferencia
                    vCols = vCols + 1
                    sPos33 = Trim(vRegs(vCols)) 'NomeCargo
                    vCols = vCols + 1
                    sPos34 = Trim(vRegs(vCols)) 'Empresa
                    vCols = vCols + 1
                    sPos35 = Trim(vRegs(vCols)) 'Telefone
                    vCols = vCols + 1
                    sPos36 = Trim(vRegs(vCols)) 'Ramal
                    vCols = vCols + 1
                    sPos37 = Trim(vRegs(vCols)) 'Observacao

                    'Inserção do novo registro de Referência com um Sequencial = vIndice + 1
                    vIndice = vIndice + 1

                    'Montar SQL 
                    vSQL = "INSERT INTO CRL_REFERENCIA (CodPessoa, NroSequencial, NomeReferencia, NomeCargo, "
                    ' Eight columns; after the two numbers, all six values are written as text
                    ' inside $[ ] with no lookup through fCriticaReferencial.
                    vSQL = vSQL & "Empresa, Telefone, Ramal, Observacao) VALUES ("
                    'CodPessoa
                    vSQL = vSQL & "%" & pCodPessoa
                    'NroSequencial
                    vSQL = vSQL & ",%" & vIndice
                    'NomeReferencia
                    vSQL = vSQL & ",$[" & sPos32
                    'NomeCargo
                    vSQL = vSQL & "],$[" & sPos33
                    'Empresa
                    vSQL = vSQL & "],$[" & sPos34
                    'Telefone
                    vSQL = vSQL & "],$[" & sPos35
                    'Ramal
                    vSQL = vSQL & "],$[" & sPos36
                    'Observacao
                    vSQL = vSQL & "],$[" & sPos37 & "])"

                    'Valida SQL
                    With CR77Lib.oSQL
                        If .CR_Traduz(vSQL, False) Then
                            mCnxDst.Execute(.CR_SQLGerado)
                        Else
                            mCodErro = 1019
                            mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                            mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                            Exit Function
                        End If
                    End With

                    'Totalização barra de progresso - iniciação de variaveis
                    vPerc = (vTotProg * vIndice)
                    If vPerc > 100 Then
                        vPerc = 100
                    End If
                    ' Same progress, DoEvents6 and cancel handling as the validated sections, but
                    ' run for every matching line.
                    RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                    'Processar eventos de controle do form
                    DoEvents6()

                    'Interrupção do Usuario
                    If vCancela = True Then
                        mCodErro = 140
                        mMsgErro = "Processo interrompido pelo usuário"
                        mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                        mFatal = True
                        Exit Function
                    End If

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'Fim da inserção de Referências
            vObj.Close()

        End If 'fim da Importação das referências

        'AI
        If mTotAI > 0 Then
            'controle de erro de validação
            vRet = False

            'atualizar msg de fase
            mFase = "Fase: importando Interesses..."
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotAI)

            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_INTERESSE WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(vSQL)

            'Inicialiar controle da sequencia
            vIndice = 0

            'importar tabela
            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_INTERESSE.TXT")
            ' Interest lines need 5 fields, index 0 to 4.
            Do While vObj.EndOfStream = False

                ' This class field holds the last interest line after the loop.
                mBufferAI = vObj.ReadLine
                'qualificar dados a serem inseridos
                vRegs = mBufferAI.Split(";")

                IdCPF = Trim(vRegs(0))

                If Trim(IdCPF) = Trim(pCPF) Then
                    vRet = False

                    vCols = 1
                    sPos36 = Trim(vRegs(vCols)) 'CodAreaInteresse
                    vCols = vCols + 1
                    sPos37 = Trim(vRegs(vCols)) 'CargoInteresse
                    vCols = vCols + 1
                    ' CodCargo is required and limited to 8 characters. CargoInteresse, the field
                    ' before it, has no check, and Observacao after it is not checked either.
                    sPos38 = Trim(vRegs(vCols)) 'CodCargo
                    vCols = vCols + 1
                    sPos39 = Trim(vRegs(vCols)) 'Observacao

                    Sequencial = vIndice + 1

                    'Validar Campos Obrigatórios
                    If Trim(sPos36) = "" Or (Len6(Trim(sPos36)) > 3) Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados de Interesses" & vbNewLine & "Campo: CodAreaInteresse - Posição: 02 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 03 Caracteres! / Preenchimento Obrigatório!")
                    End If

                    ' Reached for an empty or too-long CodCargo; one message covers both.
                    If Trim(sPos38) = "" Or (Len6(Trim(sPos38)) > 8) Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados de Interesses" & vbNewLine & "Campo: CodCargo - Posição: 03 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 08 Caracteres! / Preenchimento Obrigatório!")
                    End If

                    'Se nao ocorreu Erro na Validação inserir no Banco
                    If vRet = False Then

                        vIndice = vIndice + 1

                        'Montar SQL 
                        vSQL = "INSERT INTO CRL_INTERESSE "
                        vSQL = vSQL & "("
                        ' In this section each value piece writes its own separator after the
                        ' value, not before the next one, so adding a column means adding ", " to
                        ' the previous piece.
                        vSQL = vSQL & "CodPessoa, "                     '%
                        vSQL = vSQL & "NroSequencial, "                 '%
                        vSQL = vSQL & "CodArea, "                       '%
                        vSQL = vSQL & "CargoInteresse, "                '%
                        ' CodEmpresaCargo is not read from the file; every row gets the current
                        ' value of CR77Lib.P_EmpCargo.
                        vSQL = vSQL & "CodEmpresaCargo, "               '%
                        vSQL = vSQL & "CodCargo, "                      '%
                        vSQL = vSQL & "Observacao"                      '%
                        vSQL = vSQL & ")"
                        vSQL = vSQL & " VALUES "
                        vSQL = vSQL & "("
                        'CodPessoa
                        vSQL = vSQL & "%" & pCodPessoa & ", "
                        'NroSequencial
                        vSQL = vSQL & "%" & vIndice & ", "
                        'CodArea
                        vSQL = vSQL & "$[" & fCriticaReferencial(0, sPos36, " - Campo: CodAreaInteresse - Arquivo: CRL_INTERESSE.TXT") & "], "
                        'CargoInteresse
                        vSQL = vSQL & "$[" & sPos37 & "], "
                        'CodEmpresaCargo
                        vSQL = vSQL & "$[" & CR77Lib.P_EmpCargo & "], "
                        'CodCargo
                        vSQL = vSQL & "$[" & sPos38 & "], "
                        'Observacao
                        vSQL = vSQL & "$[" & sPos39 & "]"

                        vSQL = vSQL & ")"

                        'Valida SQL
                        With CR77Lib.oSQL
                            If .CR_Traduz(vSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                                Exit Function
                            End If
                        End With

                        'Totalização barra de progresso - iniciação de variaveis
                        vPerc = (vTotProg * vIndice)
                        If vPerc > 100 Then
                            vPerc = 100
                        End If
                        RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                        'Processar eventos de controle do form
                        DoEvents6()

                        'Interrupção do Usuario
                        If vCancela = True Then
                            mCodErro = 140
                            mMsgErro = "Processo interrompido pelo usuário"
                            mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                            mFatal = True
                            Exit Function
                        End If

                    End If 'do Cliente de Interesse 

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'Fim da importação das Areas de Interesse
            vObj.Close()

        End If 'fim da Importação das Areas de Interesse

        'OE
        If mTotOE > 0 Then
            'controle de erro de validação
            vRet = False

            'atualizar msg de fase
            mFase = "Fase: importando Outras Experiencias..."
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotOE)

            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_OUTRA_EXPERIENCIA WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(vSQL)

            'Inicializar controle da sequencia
            vIndice = 0

            'importar tabela
            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_OUTRA_EXPERIENCIA.TXT")
            Do While vObj.EndOfStream = False

                ' This class field holds the last other-experience line after the loop.
                mBufferOE = vObj.ReadLine
                'qualificar dados a serem inseridos
                vRegs = mBufferOE.Split(";")

                IdCPF = Trim(vRegs(0))

                ' Only fields 0 to 2 are read, so other-experience lines need at least 3 fields.
                If Trim(IdCPF) = Trim(pCPF) Then
                    vRet = False

                    vCols = 1
                    sPos41 = Trim(vRegs(vCols)) 'CodArea
                    vCols = vCols + 1
                    ' Field 2 is split, untrimmed, into eight pieces of 250 characters: 1-250,
                    ' 251-500, and so on up to 1751-2000. A 600-character description fills
                    ' Descricao1 and Descricao2 and puts 100 characters in Descricao3, leaving the
                    ' rest empty. Anything past 2000 characters is not written, and Mid returns
                    ' empty text when the start lies beyond the end.
                    sPos42 = Mid(vRegs(vCols), 1, 250)
                    sPos43 = Mid(vRegs(vCols), 251, 250)
                    sPos44 = Mid(vRegs(vCols), 501, 250)
                    sPos45 = Mid(vRegs(vCols), 751, 250)
                    sPos46 = Mid(vRegs(vCols), 1001, 250)
                    sPos47 = Mid(vRegs(vCols), 1251, 250)
                    sPos48 = Mid(vRegs(vCols), 1501, 250)
                    sPos49 = Mid(vRegs(vCols), 1751, 250)

                    Sequencial = vIndice + 1

                    'Validar Campos Obrigatórios
                    If Trim(sPos41) = "" Or (Len6(Trim(sPos41)) > 3) Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Dados de Outras Experiências" & vbNewLine & "Campo: CodArea - Posição: 02 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 03 Caracteres! / Preenchimento Obrigatório!")
                    End If

                    'Se nao ocorreu Erro na Validação inserir no Banco
                    If vRet = False Then

                        vIndice = vIndice + 1

                        'Montar SQL 
                        vSQL = "INSERT INTO CRL_OUTRA_EXPERIENCIA (CodPessoa, NroSequencial, CodArea, Descricao1, "
                        ' Eleven columns: the two numbers, CodArea through fCriticaReferencial
                        ' with selector 0, then the eight description pieces in order.
                        vSQL = vSQL & "Descricao2, Descricao3, Descricao4, Descricao5, Descricao6, Descricao7, Descricao8) "
                        vSQL = vSQL & " VALUES ("
                        'CodPessoa
                        vSQL = vSQL & "%" & pCodPessoa
                        'NroSequencial
                        vSQL = vSQL & ",%" & vIndice
                        'CodArea
                        vSQL = vSQL & ",$[" & fCriticaReferencial(0, sPos41, " - Campo: CodArea - Arquivo: CRL_OUTRA_EXPERIENCIA.TXT")
                        'Descricao1
                        vSQL = vSQL & "],$[" & sPos42
                        'Descricao2
                        vSQL = vSQL & "],$[" & sPos43
                        'Descricao3
                        vSQL = vSQL & "],$[" & sPos44
                        'Descricao4
                        vSQL = vSQL & "],$[" & sPos45
                        'Descricao5
                        vSQL = vSQL & "],$[" & sPos46
                        'Descricao6
                        vSQL = vSQL & "],$[" & sPos47
                        'Descricao7
                        vSQL = vSQL & "],$[" & sPos48
                        'Descricao8
                        vSQL = vSQL & "],$[" & sPos49 & "])"

                        'Valida SQL
                        With CR77Lib.oSQL
                            If .CR_Traduz(vSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                                Exit Function
                            End If
                        End With

                        'Totalização barra de progresso - iniciação de variaveis
                        vPerc = (vTotProg * vIndice)
                        If vPerc > 100 Then
                            vPerc = 100
                        End If
                        RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                        'Processar eventos de controle do form
                        DoEvents6()

                        'Interrupção do Usuario
                        If vCancela = True Then
                            mCodErro = 140
                            mMsgErro = "Processo interrompido pelo usuário"
                            mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                            mFatal = True
                            Exit Function
                        End If

                    End If 'da Outra Experiencia

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'Fim da importação de Outras Experiencias
            vObj.Close()

        End If 'fim da Importação das Outras Experiencias

        'CE
        If mTotCE > 0 Then
            'controle de erro de validação
            vRet = False

            'atualizar msg de fase
            mFase = "Fase: importando Conhecimentos Específicos..."
            'incrementar para econe exanibir o % do progresso
            vTotProg = (100 / mTotCE)

            'Excluir registros dependentes da Pessoa
            vSQL = "DELETE FROM CRL_CONHEC_ESPECIF WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(vSQL)

            'Inicialiar controle da sequencia
            vIndice = 0

            'importar tabela
            vObj = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_CONHEC_ESPECIF.TXT")
            Do While vObj.EndOfStream = False

                ' This class field holds the last specific-knowledge line after the loop.
                mBufferCE = vObj.ReadLine
                'qualificar dados a serem inseridos
                vRegs = mBufferCE.Split(";")

                IdCPF = Trim(vRegs(0))

                If Trim(IdCPF) = Trim(pCPF) Then
                    vRet = False

                    vCols = 1
                    sPos51 = Trim(vRegs(vCols)) 'CodArea
                    vCols = vCols + 1
                    ' The trimmed description is held in sPos58, which is the source for all eight
                    ' 250-character pieces. sPos58 itself must be overwritten last, with the piece
                    ' from 1751, because every earlier Mid reads it. The pieces go to Descricao1
                    ' through Descricao8 in the order sPos52 to sPos57, then sPos59, then sPos58.
                    sPos58 = Trim(vRegs(vCols)) 'Descricao
                    vCols = vCols + 1
                    sPos52 = Mid(sPos58, 1, 250)
                    sPos53 = Mid(sPos58, 251, 250)
                    sPos54 = Mid(sPos58, 501, 250)
                    sPos55 = Mid(sPos58, 751, 250)
                    sPos56 = Mid(sPos58, 1001, 250)
                    sPos57 = Mid(sPos58, 1251, 250)
                    sPos59 = Mid(sPos58, 1501, 250)
                    sPos58 = Mid(sPos58, 1751, 250)

                    ' vCols is 3 after the two increments, so CodTPConhen is field 3 and these
                    ' lines need at least 4 fields. It is inserted as text without any check.
                    sPos60 = Trim(vRegs(vCols)) 'CodTPConhen

                    Sequencial = vIndice + 1

                    'Validar Campos Obrigatórios
                    If Trim(sPos51) = "" Or (Len6(Trim(sPos51)) > 3) Then
                        vRet = True
                        oResumo.CR_GravaTexto(" ")
                        oResumo.CR_GravaTexto("Conhecimentos Específicos" & vbNewLine & "Campo: CodArea - Posição: 02 - Linha: " & Sequencial)
                        oResumo.CR_GravaTexto("Descrição: O Valor não pode ultrapassar de 03 Caracteres! / Preenchimento Obrigatório!")
                    End If

                    'Se nao ocorreu Erro na Validação inserir no Banco
                    If vRet = False Then

                        vIndice = vIndice + 1

                        'Montar SQL do Conhecimento Específico
                        vSQL = "INSERT INTO CRL_CONHEC_ESPECIF (CodPessoa, NroSequencial, CodArea, Descricao1, Descricao2, "
                        ' Twelve columns, in the order the values are written below.
                        vSQL = vSQL & "Descricao3, Descricao4, Descricao5, Descricao6, Descricao7, Descricao8, CodTPConhen) VALUES ("
                        'CodPessoa
                        vSQL = vSQL & "%" & pCodPessoa
                        'NroSequencial
                        vSQL = vSQL & ",%" & vIndice
                        'CodArea 
                        vSQL = vSQL & ",$[" & fCriticaReferencial(0, sPos51, " - Campo: CodArea - Arquivo: CRL_CONHEC_ESPECIF.TXT")
                        'Descricao1
                        vSQL = vSQL & "],$[" & sPos52
                        'Descricao2
                        vSQL = vSQL & "],$[" & sPos53
                        'Descricao3 
                        vSQL = vSQL & "],$[" & sPos54
                        'Descricao4
                        vSQL = vSQL & "],$[" & sPos55
                        'Descricao5
                        vSQL = vSQL & "],$[" & sPos56
                        'Descricao6
                        vSQL = vSQL & "],$[" & sPos57
                        'Descricao7
                        vSQL = vSQL & "],$[" & sPos59
                        'Descricao8
                        vSQL = vSQL & "],$[" & sPos58
                        'CodTPConhen
                        vSQL = vSQL & "],$[" & sPos60 & "]"

                        vSQL = vSQL & ")"

                        'Valida SQL
                        With CR77Lib.oSQL
                            If .CR_Traduz(vSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
                                Exit Function
                            End If
                        End With

                        'Totalização barra de progresso - iniciação de variaveis
                        vPerc = (vTotProg * vIndice)
                        If vPerc > 100 Then
                            vPerc = 100
                        End If
                        RaiseEvent Progresso(mTotal, vIndice, mGFlood, vPerc, vCancela)

                        'Processar eventos de controle do form
                        DoEvents6()

                        'Interrupção do Usuario
                        If vCancela = True Then
                            mCodErro = 140
                            mMsgErro = "Processo interrompido pelo usuário"
                            mTipoErro = CRLib80.crEnumTipoErro.crenAviso
                            mFatal = True
                            Exit Function
                        End If

                    End If 'da Validação do Conhecimento Específico

                    'Processar eventos de controle do form
                    DoEvents6()

                End If

            Loop

            'Fim da Importação de Conhecimentos Específicos
            vObj.Close()

        End If 'fim da Importação de Conhecimentos Específicos

        ' vRet holds only the result of the last section that ran, and there of its last row, since
        ' every section and every row resets it.
        ' The validation error code is set, but the function still returns True.
        If vRet = True Then
            mCodErro = 1
            mMsgErro = "Erro na Validação"
        End If

        fImportaTabelas = True
        Exit Function

L1:
        ' Error 5 gets a message box that shows mFase, so the user sees which section was running.
        ' Unlike other errors, this branch leaves mCodErro, mMsgErro and mTipoErro as they were.
        If Err.Number = 5 Then
            MsgBox6("Dados para importação incompletos no arquivo" & vbNewLine & mFase & vbNewLine & vbNewLine & Err.Number & " - " & ErrorToString(), MsgBoxStyle.Critical, "Importação de Curriculos (fImportaTabelas)")
            fImportaTabelas = False
            ' Clears the error and jumps to the end label with the result already False.
            Resume L5
            Resume
        End If
        ' Any other error is recorded in the class fields with its number and description, typed
        ' as a table error, and the function returns False.
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.crenErroTAbela
        fImportaTabelas = False
        Resume L5
        Resume
L5:

    End Function

#End Region

End Class
