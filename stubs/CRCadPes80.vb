' Stand-in for the component CRCadPes80 (person master-record writer), rebuilt from its callers in
' src (the two résumé importers).
'
' CRCadastroDePessoal opens its own connection from CR_iDBConectStr (CR_Conecta) and writes:
'   CR_GetProxMatricula  a new registration in MATRICULA_EXTERNA (next number of the company for
'                        employees/candidates, CR_EEMCandidato) and, for a new person, the next
'                        person code (CR_EEMCodPessoa); a blank CR_EEMUltimaSituacao is stored as
'                        "01" (active);
'   CR_EditaDadosPessoais  the CR_PES* fields into PESSOA_PESS and, for a natural person
'                        (CR_iPessoaFisica), the CR_PFI* fields into PESSOA_FISICA (insert, or
'                        update when the row exists); the registration's name is refreshed.
'                        CR_oRetorno 0 = saved. PESSOA_CANDIDATO is written by the callers.
'   CR_RemoveMatricula   undoes CR_GetProxMatricula (and removes the person when no registration
'                        is left).
' CR_PesquisaCPF lists the people with a CPF; CR_GetOcorrencia(i) = "[" & code (10 digits) & "] "
' & name. Text longer than its column is cut to the column's size; blank text and blank or
' invalid dates are stored as NULL.
Imports System.Data.Odbc
Imports System.Globalization

Namespace CRCadPes80

    Public Class CRCadastroDePessoal

        Private mCnx As ADODB.Connection
        Private mRetorno As Integer
        Private ReadOnly mOcorrencias As New List(Of String)
        Private ReadOnly mTamanhos As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)

        ' --- settings --------------------------------------------------------------------
        Public CR_iDBClasse As Short = 2
        Public CR_iDBConectStr As String = ""
        Public CR_iDirTemp As String = ""
        ' True: CR_PesquisaCPF also lists people whose registrations are all terminated.
        Public CR_iCadastroNormal As Boolean = True
        ' True: natural person (PESSOA_FISICA is written).
        Public CR_iPessoaFisica As Boolean = True
        ' 1: CR_GetProxMatricula(False, codPessoa) reuses the person's existing registration.
        Public CR_iAprovAdmissao As Short

        ' --- registration (MATRICULA_EXTERNA) --------------------------------------------
        Public CR_EEMCodEmpresa As String = ""
        Public CR_EEMCandidato As Short
        Public CR_EEMCodAgrupMatr As String = ""
        Public CR_EEMNomeExtenso As Object = ""
        Public CR_EEMNroFilial As Short
        Public CR_EEMNroFilialChave As Short
        Public CR_EEMUltimaSituacao As String = ""
        Public CR_EEMCodPessoa As Integer
        Public CR_EEMNroMatricula As Integer

        ' --- person (PESSOA_PESS) -----------------------------------------------------------
        Public CR_PESTipoPessoa As String = ""
        Public CR_PESNomeReduzido As String = ""
        Public CR_PESESEndTpLogradouro As String = ""
        Public CR_PESEndRua As String = ""
        Public CR_PESEndNumero As String = ""
        Public CR_PESEndComplem As String = ""
        Public CR_PESEndBairro As String = ""
        Public CR_PESEndCidade As String = ""
        Public CR_PESESEndCodMunicipio As String = ""
        Public CR_PESEndEstado As String = ""
        Public CR_PESEndCEP As String = ""
        Public CR_PESEmail As String = ""
        Public CR_PESFax As String = ""
        Public CR_PESLocalizacao As String = ""
        Public CR_PESTelefone As String = ""
        Public CR_PESTelCelular As String = ""
        Public CR_PESTelComercial As String = ""
        Public CR_PESTelCelularExtra As String = ""
        Public CR_PESRamal As String = ""

        ' --- natural person (PESSOA_FISICA); dates as dd/mm/yyyy text ------------------------
        Public CR_PFICPFNumeroDigito As String = ""
        Public CR_PFINomeMae As String = ""
        Public CR_PFIProfissaoMae As String = ""
        Public CR_PFINacionalMae As String = ""
        Public CR_PFINomePai As String = ""
        Public CR_PFIProfissaoPai As String = ""
        Public CR_PFINacionalPai As String = ""
        Public CR_PFIDataNascimento As String = ""
        Public CR_PFIEstadoNascimento As String = ""
        Public CR_PFILocalNascimento As String = ""
        Public CR_PFIESNascCodPaisNascto As String = ""
        Public CR_PFISexo As String = ""
        Public CR_PFIEstadoCivil As Object = ""
        Public CR_PFINacionalidade As String = ""
        Public CR_PFIDINumero As String = ""
        Public CR_PFIDIDataEmissao As String = ""
        Public CR_PFIDIOrgaoEmissor As String = ""
        Public CR_PFIDIEstado As String = ""
        Public CR_PFIVenctoDI As String = ""
        Public CR_PFINroRegIdentCivil As String = ""
        Public CR_PFIESRICOrgaoEmissor As String = ""
        Public CR_PFIESRICDtExpedicao As String = ""
        Public CR_PFIESOCDtExpedicao As String = ""
        Public CR_PFIESOCDtValidade As String = ""
        Public CR_PFIProfissao As String = ""
        Public CR_PFIProfNomeConselho As String = ""
        Public CR_PFIProfRegiaoConselho As String = ""
        Public CR_PFIProfSiglaConselho As String = ""
        Public CR_PFINroRegProfissional As String = ""
        Public CR_PFIPISNumeroDigito As String = ""
        Public CR_PFIPISDataCadastram As String = ""
        Public CR_PFIPISCodBanco As String = ""
        Public CR_PFIPISDescrBanco As String = ""
        Public CR_PFICTPSNumero As String = ""
        Public CR_PFICTPSSerie As String = ""
        Public CR_PFICTPSDataEmissao As String = ""
        Public CR_PFICTPSEstado As String = ""
        Public CR_PFIVenctoCTPS As String = ""
        Public CR_PFIGrauInstrucao As String = ""
        Public CR_PFICNHNumero As String = ""
        Public CR_PFICNHCategoria As String = ""
        Public CR_PFICNHDataVencimento As String = ""
        Public CR_PFITpFtrSangue As String = ""
        Public CR_PFIDoador As Short
        Public CR_PFIDataUltimaDoacao As String = ""
        Public CR_PFIEstrangCartNro As String = ""
        Public CR_PFIEstrangRENro As String = ""
        Public CR_PFINaturalizado As Short
        Public CR_PFIDecreto As String = ""
        Public CR_PFITipoVisto As Short
        Public CR_PFIVenctoVisto As String = ""
        Public CR_PFICasadoBrasil As Short
        Public CR_PFIESEstrFilhosBr As Short
        Public CR_PFIDataChegada As String = ""
        Public CR_PFFEStrabAposentado As Short
        Public CR_PFIFisAltura As Single
        Public CR_PFIFisPeso As Single
        Public CR_PFIFisCorCabelo As String = ""
        Public CR_PFIFisCorOlhos As String = ""
        Public CR_PFIManequim As Short
        Public CR_PFINumeroCalcado As Single
        Public CR_PFINroCamisa As Short
        Public CR_PFIFumante As Short
        Public CR_PFIDeficFisico As Short
        Public CR_PFITipoDeficiencia As String = ""

        ' 0 = the last CR_EditaDadosPessoais saved everything; otherwise an error code.
        Public ReadOnly Property CR_oRetorno As Integer
            Get
                Return mRetorno
            End Get
        End Property

        Public Function CR_Conecta() As Boolean
            Try
                If mCnx IsNot Nothing Then mCnx.Close()
                mCnx = New ADODB.Connection
                mCnx.Open(CR_iDBConectStr)
                mTamanhos.Clear()
                Using cmd As New OdbcCommand("SELECT table_name, column_name, character_maximum_length" &
                        " FROM information_schema.columns WHERE table_schema = DATABASE()" &
                        " AND LOWER(table_name) IN ('pessoa_pess', 'pessoa_fisica', 'matricula_externa')" &
                        " AND character_maximum_length IS NOT NULL", mCnx.OdbcConnection)
                    Using rd As OdbcDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            mTamanhos(CStr(rd(1))) = CInt(Math.Min(CLng(rd(2)), Integer.MaxValue))
                        End While
                    End Using
                End Using
                Return True
            Catch ex As Exception
                mCnx = Nothing
                Aviso("Conexão com o cadastro de pessoal", ex)
                Return False
            End Try
        End Function

        ' Number of people with this CPF; their descriptions are then read with CR_GetOcorrencia.
        Public Function CR_PesquisaCPF(cpf As String) As Integer
            mOcorrencias.Clear()
            Dim sql As String = "SELECT F.pfiCodPessoa," &
                " COALESCE(P.pesNomeExtenso, (SELECT MAX(M.mteNomeExtenso) FROM MATRICULA_EXTERNA M WHERE M.mteCodPessoa = F.pfiCodPessoa))" &
                " FROM PESSOA_FISICA F LEFT JOIN PESSOA_PESS P ON P.pesCodPessoa = F.pfiCodPessoa" &
                " WHERE F.pfiCPFNumeroDigito = ?"
            If Not CR_iCadastroNormal Then
                sql &= " AND EXISTS (SELECT 1 FROM MATRICULA_EXTERNA M WHERE M.mteCodPessoa = F.pfiCodPessoa" &
                       " AND COALESCE(M.mteUltSituacao, '') NOT IN ('3', '03'))"
            End If
            sql &= " ORDER BY F.pfiCodPessoa"
            Using cmd As New OdbcCommand(sql, Conexao())
                cmd.Parameters.AddWithValue("p1", If(cpf, "").Trim())
                Using rd As OdbcDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        Dim nome As String = If(IsDBNull(rd(1)), "", CStr(rd(1)).Trim())
                        mOcorrencias.Add("[" & CInt(rd(0)).ToString("0000000000") & "] " & nome)
                    End While
                End Using
            End Using
            Return mOcorrencias.Count
        End Function

        ' Occurrence i (1-based) of the last CR_PesquisaCPF; "" past the end.
        Public Function CR_GetOcorrencia(indice As Integer) As String
            If indice < 1 OrElse indice > mOcorrencias.Count Then Return ""
            Return mOcorrencias(indice - 1)
        End Function

        ' Creates the registration of CR_EEMCodEmpresa/CR_EEMCandidato for a new person
        ' (novaPessoa True or codPessoa 0) or for person codPessoa. Returns the registration
        ' number (also in CR_EEMNroMatricula; the person in CR_EEMCodPessoa); 0 or less = failure.
        Public Function CR_GetProxMatricula(novaPessoa As Boolean, codPessoa As Integer) As Integer
            Dim cnx As OdbcConnection
            Dim tr As OdbcTransaction = Nothing
            Try
                cnx = Conexao()
                If If(CR_EEMCodEmpresa, "").Trim() = "" Then
                    Throw New ArgumentException("Empresa da matrícula não informada.")
                End If

                If Not novaPessoa AndAlso codPessoa > 0 AndAlso CR_iAprovAdmissao = 1 Then
                    Using cmd As New OdbcCommand("SELECT MAX(mteNroMatrExterno) FROM MATRICULA_EXTERNA" &
                            " WHERE mteCodPessoa = ? AND mteCodEmpresa = ? AND mteCandidato = ?", cnx)
                        cmd.Parameters.AddWithValue("p1", codPessoa)
                        cmd.Parameters.AddWithValue("p2", CR_EEMCodEmpresa.Trim())
                        cmd.Parameters.AddWithValue("p3", CInt(CR_EEMCandidato))
                        Dim v As Object = cmd.ExecuteScalar()
                        If v IsNot Nothing AndAlso Not IsDBNull(v) Then
                            CR_EEMCodPessoa = codPessoa
                            CR_EEMNroMatricula = CInt(v)
                            Return CR_EEMNroMatricula
                        End If
                    End Using
                End If

                tr = cnx.BeginTransaction()
                Dim pessoa As Integer = codPessoa
                If novaPessoa OrElse codPessoa <= 0 Then
                    Using cmd As New OdbcCommand("SELECT GREATEST(COALESCE((SELECT MAX(pesCodPessoa) FROM PESSOA_PESS), 0)," &
                            " COALESCE((SELECT MAX(mteCodPessoa) FROM MATRICULA_EXTERNA), 0)) + 1", cnx, tr)
                        pessoa = CInt(cmd.ExecuteScalar())
                    End Using
                End If

                Dim nro As Integer
                Using cmd As New OdbcCommand("SELECT COALESCE(MAX(mteNroMatrExterno), 0) + 1 FROM MATRICULA_EXTERNA" &
                        " WHERE mteCodEmpresa = ? AND mteCandidato = ?", cnx, tr)
                    cmd.Parameters.AddWithValue("p1", CR_EEMCodEmpresa.Trim())
                    cmd.Parameters.AddWithValue("p2", CInt(CR_EEMCandidato))
                    nro = CInt(cmd.ExecuteScalar())
                End Using

                Dim situacao As String = If(CR_EEMUltimaSituacao, "").Trim()
                If situacao = "" Then situacao = "01"
                Using cmd As New OdbcCommand("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCandidato, mteNroFilial," &
                        " mteCodAgrupMatr, mteNroMatrExterno, mteCodPessoa, mteNomeExtenso, mteUltSituacao)" &
                        " VALUES (?, ?, ?, ?, ?, ?, ?, ?)", cnx, tr)
                    cmd.Parameters.AddWithValue("p1", CR_EEMCodEmpresa.Trim())
                    cmd.Parameters.AddWithValue("p2", CInt(CR_EEMCandidato))
                    cmd.Parameters.AddWithValue("p3", CInt(If(CR_EEMNroFilial <> 0, CR_EEMNroFilial, CR_EEMNroFilialChave)))
                    cmd.Parameters.AddWithValue("p4", Corta("mteCodAgrupMatr", If(CR_EEMCodAgrupMatr, "").Trim()))
                    cmd.Parameters.AddWithValue("p5", nro)
                    cmd.Parameters.AddWithValue("p6", pessoa)
                    cmd.Parameters.AddWithValue("p7", Corta("mteNomeExtenso", Texto(CR_EEMNomeExtenso)))
                    cmd.Parameters.AddWithValue("p8", Corta("mteUltSituacao", situacao))
                    cmd.ExecuteNonQuery()
                End Using
                tr.Commit()

                CR_EEMCodPessoa = pessoa
                CR_EEMNroMatricula = nro
                Return nro
            Catch ex As Exception
                If tr IsNot Nothing Then
                    Try
                        tr.Rollback()
                    Catch
                    End Try
                End If
                Aviso("Geração de matrícula", ex)
                Return -1
            End Try
        End Function

        ' Writes the person (PESSOA_PESS) and, for a natural person, PESSOA_FISICA for
        ' CR_EEMCodPessoa. CR_oRetorno 0 = saved.
        Public Sub CR_EditaDadosPessoais()
            mRetorno = 0
            Dim cnx As OdbcConnection
            Dim tr As OdbcTransaction = Nothing
            Try
                cnx = Conexao()
                If CR_EEMCodPessoa <= 0 Then
                    Throw New ArgumentException("Pessoa não informada (gere a matrícula antes).")
                End If
                tr = cnx.BeginTransaction()

                Dim pes As New List(Of KeyValuePair(Of String, Object)) From {
                    Campo("pesTipoPessoa", If(CR_PESTipoPessoa, "").Trim()),
                    Campo("pesPessoaFisica", If(CR_iPessoaFisica, 1, 0)),
                    Campo("pesNomeExtenso", Texto(CR_EEMNomeExtenso)),
                    Campo("pesNomeReduzido", Nulo(CR_PESNomeReduzido)),
                    Campo("pesEndTpLogradouro", Nulo(CR_PESESEndTpLogradouro)),
                    Campo("pesEndRua", Nulo(CR_PESEndRua)),
                    Campo("pesEndNumero", Nulo(CR_PESEndNumero)),
                    Campo("pesEndComplem", Nulo(CR_PESEndComplem)),
                    Campo("pesEndBairro", Nulo(CR_PESEndBairro)),
                    Campo("pesEndCidade", Nulo(CR_PESEndCidade)),
                    Campo("pesEndCodMunicipio", Nulo(CR_PESESEndCodMunicipio)),
                    Campo("pesEndEstado", Nulo(CR_PESEndEstado)),
                    Campo("pesEndCEP", Nulo(CR_PESEndCEP)),
                    Campo("pesEmail", Nulo(CR_PESEmail)),
                    Campo("pesFax", Nulo(CR_PESFax)),
                    Campo("pesLocalizacao", Nulo(CR_PESLocalizacao)),
                    Campo("pesTelefone", Nulo(CR_PESTelefone)),
                    Campo("pesTelCelular", Nulo(CR_PESTelCelular)),
                    Campo("pesTelComercial", Nulo(CR_PESTelComercial)),
                    Campo("pesTelCelularExtra", Nulo(CR_PESTelCelularExtra)),
                    Campo("pesRamal", Nulo(CR_PESRamal))}
                Grava(cnx, tr, "PESSOA_PESS", "pesCodPessoa", pes)

                If CR_iPessoaFisica Then
                    Dim pfi As New List(Of KeyValuePair(Of String, Object)) From {
                        Campo("pfiCPFNumeroDigito", Nulo(CR_PFICPFNumeroDigito)),
                        Campo("pfiNomeMae", Nulo(CR_PFINomeMae)),
                        Campo("pfiProfissaoMae", Nulo(CR_PFIProfissaoMae)),
                        Campo("pfiNacionalMae", Nulo(CR_PFINacionalMae)),
                        Campo("pfiNomePai", Nulo(CR_PFINomePai)),
                        Campo("pfiProfissaoPai", Nulo(CR_PFIProfissaoPai)),
                        Campo("pfiNacionalPai", Nulo(CR_PFINacionalPai)),
                        Campo("pfiDataNascimento", Data(CR_PFIDataNascimento)),
                        Campo("pfiEstadoNascimento", Nulo(CR_PFIEstadoNascimento)),
                        Campo("pfiLocalNascimento", Nulo(CR_PFILocalNascimento)),
                        Campo("pfiCodPaisNascto", Nulo(CR_PFIESNascCodPaisNascto)),
                        Campo("pfiSexo", Nulo(CR_PFISexo)),
                        Campo("pfiEstadoCivil", Nulo(Texto(CR_PFIEstadoCivil))),
                        Campo("pfiNacionalidade", Nulo(CR_PFINacionalidade)),
                        Campo("pfiDINumero", Nulo(CR_PFIDINumero)),
                        Campo("pfiDIDataEmissao", Data(CR_PFIDIDataEmissao)),
                        Campo("pfiDIOrgaoEmissor", Nulo(CR_PFIDIOrgaoEmissor)),
                        Campo("pfiDIEstado", Nulo(CR_PFIDIEstado)),
                        Campo("pfiVenctoDI", Data(CR_PFIVenctoDI)),
                        Campo("pfiNroRegIdentCivil", Nulo(CR_PFINroRegIdentCivil)),
                        Campo("pfiRICOrgaoEmissor", Nulo(CR_PFIESRICOrgaoEmissor)),
                        Campo("pfiRICDtExpedicao", Data(CR_PFIESRICDtExpedicao)),
                        Campo("pfiOCDtExpedicao", Data(CR_PFIESOCDtExpedicao)),
                        Campo("pfiOCDtValidade", Data(CR_PFIESOCDtValidade)),
                        Campo("pfiProfissao", Nulo(CR_PFIProfissao)),
                        Campo("pfiProfNomeConselho", Nulo(CR_PFIProfNomeConselho)),
                        Campo("pfiProfRegiaoConselho", Nulo(CR_PFIProfRegiaoConselho)),
                        Campo("pfiProfSiglaConselho", Nulo(CR_PFIProfSiglaConselho)),
                        Campo("pfiNroRegProfissional", Nulo(CR_PFINroRegProfissional)),
                        Campo("pfiPISNumeroDigito", Nulo(CR_PFIPISNumeroDigito)),
                        Campo("pfiPISDataCadastram", Data(CR_PFIPISDataCadastram)),
                        Campo("pfiPISCodBanco", Nulo(CR_PFIPISCodBanco)),
                        Campo("pfiPISDescrBanco", Nulo(CR_PFIPISDescrBanco)),
                        Campo("pfiCTPSNumero", Nulo(CR_PFICTPSNumero)),
                        Campo("pfiCTPSSerie", Nulo(CR_PFICTPSSerie)),
                        Campo("pfiCTPSDataEmissao", Data(CR_PFICTPSDataEmissao)),
                        Campo("pfiCTPSEstado", Nulo(CR_PFICTPSEstado)),
                        Campo("pfiVenctoCTPS", Data(CR_PFIVenctoCTPS)),
                        Campo("pfiGrauInstrucao", Nulo(CR_PFIGrauInstrucao)),
                        Campo("pfiCNHNumero", Nulo(CR_PFICNHNumero)),
                        Campo("pfiCNHCategoria", Nulo(CR_PFICNHCategoria)),
                        Campo("pfiCNHDataVencimento", Data(CR_PFICNHDataVencimento)),
                        Campo("pfiTpFtrSangue", Nulo(CR_PFITpFtrSangue)),
                        Campo("pfiDoador", CInt(CR_PFIDoador)),
                        Campo("pfiDataUltimaDoacao", Data(CR_PFIDataUltimaDoacao)),
                        Campo("pfiEstrangCartNro", Nulo(CR_PFIEstrangCartNro)),
                        Campo("pfiEstrangRENro", Nulo(CR_PFIEstrangRENro)),
                        Campo("pfiNaturalizado", CInt(CR_PFINaturalizado)),
                        Campo("pfiDecreto", Nulo(CR_PFIDecreto)),
                        Campo("pfiTipoVisto", CInt(CR_PFITipoVisto)),
                        Campo("pfiVenctoVisto", Data(CR_PFIVenctoVisto)),
                        Campo("pfiCasadoBrasil", CInt(CR_PFICasadoBrasil)),
                        Campo("pfiEstrFilhosBr", CInt(CR_PFIESEstrFilhosBr)),
                        Campo("pfiDataChegada", Data(CR_PFIDataChegada)),
                        Campo("pfiTrabAposentado", CInt(CR_PFFEStrabAposentado)),
                        Campo("pfiFisAltura", CDec(CR_PFIFisAltura)),
                        Campo("pfiFisPeso", CDec(CR_PFIFisPeso)),
                        Campo("pfiFisCorCabelo", Nulo(CR_PFIFisCorCabelo)),
                        Campo("pfiFisCorOlhos", Nulo(CR_PFIFisCorOlhos)),
                        Campo("pfiManequim", CInt(CR_PFIManequim)),
                        Campo("pfiNumeroCalcado", CDec(CR_PFINumeroCalcado)),
                        Campo("pfiNroCamisa", CInt(CR_PFINroCamisa)),
                        Campo("pfiFumante", CInt(CR_PFIFumante)),
                        Campo("pfiDeficFisico", CInt(CR_PFIDeficFisico)),
                        Campo("pfiTipoDeficiencia", Nulo(CR_PFITipoDeficiencia))}
                    Grava(cnx, tr, "PESSOA_FISICA", "pfiCodPessoa", pfi)
                End If

                If CR_EEMNroMatricula > 0 Then
                    Using cmd As New OdbcCommand("UPDATE MATRICULA_EXTERNA SET mteNomeExtenso = ?" &
                            " WHERE mteCodPessoa = ? AND mteCodEmpresa = ? AND mteCandidato = ? AND mteNroMatrExterno = ?", cnx, tr)
                        cmd.Parameters.AddWithValue("p1", Corta("mteNomeExtenso", Texto(CR_EEMNomeExtenso)))
                        cmd.Parameters.AddWithValue("p2", CR_EEMCodPessoa)
                        cmd.Parameters.AddWithValue("p3", If(CR_EEMCodEmpresa, "").Trim())
                        cmd.Parameters.AddWithValue("p4", CInt(CR_EEMCandidato))
                        cmd.Parameters.AddWithValue("p5", CR_EEMNroMatricula)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
                tr.Commit()
            Catch ex As Exception
                If tr IsNot Nothing Then
                    Try
                        tr.Rollback()
                    Catch
                    End Try
                End If
                mRetorno = CodigoErro(ex)
                Aviso("Gravação dos dados pessoais", ex)
            End Try
        End Sub

        ' Removes registration nroMatricula of person codPessoa (company and employee/candidate
        ' flag of CR_EEM*), and the person's rows when no registration is left.
        Public Sub CR_RemoveMatricula(nroMatricula As Integer, codPessoa As Integer)
            Dim cnx As OdbcConnection
            Dim tr As OdbcTransaction = Nothing
            Try
                cnx = Conexao()
                tr = cnx.BeginTransaction()
                Using cmd As New OdbcCommand("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?" &
                        " AND mteCodEmpresa = ? AND mteCandidato = ? AND mteNroMatrExterno = ?", cnx, tr)
                    cmd.Parameters.AddWithValue("p1", codPessoa)
                    cmd.Parameters.AddWithValue("p2", If(CR_EEMCodEmpresa, "").Trim())
                    cmd.Parameters.AddWithValue("p3", CInt(CR_EEMCandidato))
                    cmd.Parameters.AddWithValue("p4", nroMatricula)
                    cmd.ExecuteNonQuery()
                End Using
                Dim resta As Long
                Using cmd As New OdbcCommand("SELECT COUNT(*) FROM MATRICULA_EXTERNA WHERE mteCodPessoa = ?", cnx, tr)
                    cmd.Parameters.AddWithValue("p1", codPessoa)
                    resta = CLng(cmd.ExecuteScalar())
                End Using
                If resta = 0 Then
                    For Each s As String In New String() {"DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa = ?",
                                                          "DELETE FROM PESSOA_PESS WHERE pesCodPessoa = ?"}
                        Using cmd As New OdbcCommand(s, cnx, tr)
                            cmd.Parameters.AddWithValue("p1", codPessoa)
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End If
                tr.Commit()
            Catch ex As Exception
                If tr IsNot Nothing Then
                    Try
                        tr.Rollback()
                    Catch
                    End Try
                End If
                Aviso("Remoção de matrícula", ex)
            End Try
        End Sub

        ' --- internals -------------------------------------------------------------------------

        Private Function Conexao() As OdbcConnection
            If mCnx Is Nothing OrElse mCnx.OdbcConnection Is Nothing Then
                Throw New InvalidOperationException("O cadastro de pessoal não está conectado (CR_Conecta).")
            End If
            Return mCnx.OdbcConnection
        End Function

        ' Inserts the row of CR_EEMCodPessoa, or updates it when it exists.
        Private Sub Grava(cnx As OdbcConnection, tr As OdbcTransaction, tabela As String, chave As String,
                          campos As List(Of KeyValuePair(Of String, Object)))
            Dim existe As Long
            Using cmd As New OdbcCommand("SELECT COUNT(*) FROM " & tabela & " WHERE " & chave & " = ?", cnx, tr)
                cmd.Parameters.AddWithValue("p1", CR_EEMCodPessoa)
                existe = CLng(cmd.ExecuteScalar())
            End Using

            Dim sql As String
            If existe > 0 Then
                Dim sets As New List(Of String)
                For Each c As KeyValuePair(Of String, Object) In campos
                    sets.Add(c.Key & " = ?")
                Next
                sql = "UPDATE " & tabela & " SET " & String.Join(", ", sets) & " WHERE " & chave & " = ?"
            Else
                Dim cols As New List(Of String) From {chave}
                Dim marcas As New List(Of String) From {"?"}
                For Each c As KeyValuePair(Of String, Object) In campos
                    cols.Add(c.Key)
                    marcas.Add("?")
                Next
                sql = "INSERT INTO " & tabela & " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", marcas) & ")"
            End If

            Using cmd As New OdbcCommand(sql, cnx, tr)
                Dim n As Integer = 0
                If existe = 0 Then
                    n += 1
                    cmd.Parameters.AddWithValue("p" & n, CR_EEMCodPessoa)
                End If
                For Each c As KeyValuePair(Of String, Object) In campos
                    n += 1
                    Dim v As Object = c.Value
                    If TypeOf v Is String Then v = Corta(c.Key, CStr(v))
                    If v Is Nothing OrElse IsDBNull(v) Then
                        cmd.Parameters.Add("p" & n, OdbcType.VarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.AddWithValue("p" & n, v)
                    End If
                Next
                If existe > 0 Then
                    n += 1
                    cmd.Parameters.AddWithValue("p" & n, CR_EEMCodPessoa)
                End If
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Private Shared Function Campo(nome As String, valor As Object) As KeyValuePair(Of String, Object)
            Return New KeyValuePair(Of String, Object)(nome, valor)
        End Function

        Private Shared Function Texto(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return CStr(v).Trim()
        End Function

        ' Blank text is stored as NULL.
        Private Shared Function Nulo(s As String) As Object
            s = If(s, "").Trim()
            If s = "" Then Return DBNull.Value
            Return s
        End Function

        ' dd/mm/yyyy (or yyyy-mm-dd) text to a date; blank or invalid = NULL.
        Private Shared Function Data(s As String) As Object
            s = If(s, "").Trim()
            Dim d As DateTime
            If DateTime.TryParseExact(s, New String() {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "yyyy-MM-dd", "dd/MM/yyyy HH:mm:ss"},
                                      CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Return d.Date
            End If
            Return DBNull.Value
        End Function

        ' Cuts text to the size of its column.
        Private Function Corta(coluna As String, s As String) As String
            Dim tam As Integer
            If s IsNot Nothing AndAlso mTamanhos.TryGetValue(coluna, tam) AndAlso s.Length > tam Then
                Return s.Substring(0, tam)
            End If
            Return s
        End Function

        Private Shared Function CodigoErro(ex As Exception) As Integer
            Dim oe As OdbcException = TryCast(ex, OdbcException)
            If oe IsNot Nothing AndAlso oe.Errors.Count > 0 AndAlso oe.Errors(0).NativeError <> 0 Then
                Return oe.Errors(0).NativeError
            End If
            Return 1
        End Function

        Private Shared Sub Aviso(titulo As String, ex As Exception)
            MessageBox.Show(ex.Message, titulo, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

    End Class

End Namespace
