' Keeps the whole configuration and working state of one import run inside a single object. The
' caller supplies everything through setters: an origin and a destination ADO connection, database
' class codes, company, branch, station and person settings, directories, flags and one selector
' per curriculum section. Only the two connection properties can be read back. The private fields
' hold the per-section totals, text buffers and handles, the last error, and the fields of the
' person record in hand. The Status and Progresso events let a caller follow the run as it goes.
Partial Friend Class o77CVImportaTXT
	
	Implements System.IDisposable
	
	''' <summary>
	''' Two object references that start as Nothing, since no setter here assigns them.
	''' </summary>
	Private oCadPes As CRCadPes80.CRCadastroDePessoal
	Private oResumo As CRResMgr80.CRGerenciadorResumos
	
	Private mCnxOrg As ADODB.Connection
	Private mCnxDst As ADODB.Connection
	
	''' <summary>
	''' Class codes for the origin and destination databases. Because DBClasseOrigem and DBClasse
	''' are write-only and the fields are private, only this class can read them.
	''' </summary>
	Private mClsBDOrg As Short
	Private mClsBDDst As Short
	
	''' <summary>
	''' Short flags set through DesprezaMapa, Reprocessa and TratamentoErro, and kept exactly as the
	''' caller passed them.
	''' </summary>
	Private mDesprezaMapa As Short
	Private mReprocessa As Short
	Private mTratamErro As Short
	
	Private mDirTemp As String
	Private mNroEstacao As Short
	Private mDSN As String
	Private mCodEmpresa As String
	Private mTipoPessoa As String
	Private mCodAgrupMatr As String
	Private mNatPessoa As Short
	Private mTipoCadastro As Short
	Private mNroFilial As Short
	Private mNroFilialChave As Short
	Private mCdCustom As String
	Private mCodProcessoSeletivo As String
	Private mDirArqs As String
	
	''' <summary>
	''' One selector per curriculum section, set through the matching write-only properties. The
	''' same seven section codes (FE, CR, EX, RF, AI, OE, CE) recur in the totals, buffers and
	''' handles below.
	''' </summary>
	Private mFormacaoEscolar As Short
	Private mCurso As Short
	Private mExperiencia As Short
	Private mReferencia As Short
	Private mAInteresse As Short
	Private mOutrasExp As Short
	Private mConhecEsp As Short
	
	''' <summary>
	''' Last error state: a numeric code, message, title, library error type, phase text and a fatal
	''' flag. They are kept together so that one failure can be reported in full.
	''' </summary>
	Private mCodErro As Integer
	Private mMsgErro As String
	Private mTitulo As String
	Private mTipoErro As CRLib80.crEnumTipoErro
	Private mFase As String
	Private mFatal As Boolean
	
	''' <summary>
	''' mTotal plus one counter for each of the seven sections, all Integer.
	''' </summary>
	Private mTotal As Integer
	Private mTotFE As Integer
	Private mTotCR As Integer
	Private mTotEX As Integer
	Private mTotRF As Integer
	Private mTotAI As Integer
	Private mTotOE As Integer
	Private mTotCE As Integer
	
	Private mGFlood As Short
	
	''' <summary>
	''' Buffers for the DP, DF and DC codes, which unlike the seven sections have no counter, handle
	''' or selector.
	''' </summary>
	Private mBufferDP As String
	Private mBufferDF As String
	Private mBufferDC As String
	
	''' <summary>
	''' One String buffer per section, with the same codes as the selectors and totals.
	''' </summary>
	Private mBufferFE As String
	Private mBufferCR As String
	Private mBufferEX As String
	Private mBufferRF As String
	Private mBufferAI As String
	Private mBufferOE As String
	Private mBufferCE As String
	
	''' <summary>
	''' One Short per section, with the same seven codes.
	''' </summary>
	Private ArquivoFE As Short
	Private ArquivoCR As Short
	Private ArquivoEX As Short
	Private ArquivoRF As Short
	Private ArquivoAI As Short
	Private ArquivoOE As Short
	Private ArquivoCE As Short
	
	''' <summary>
	''' Field values of the person currently being handled. They are instance fields, so each value
	''' lasts until it is overwritten by the next record.
	''' </summary>
	Private mCodPessoa As Integer
	Private sNroCPFPessoa As String
	Private sNomeExtenso As String
	Private sNomeReduzido As String
	Private sEndBairro As String
	Private sEndCEP As String
	Private sEmail As String
	Private sEndCidade As String
	Private sEndComplem As String
	Private sEndEstado As String
	Private sEndNumero As String
	Private sEndRua As String
	Private sFax As String
	Private sLocalizacao As String
	Private sTelefone As String
	Private sTelCelular As String
	Private sTelComercial As String
	Private sTelCelularExtra As String
	Private sRamal As String
	Private sTpLograd As String
	Private sCodMunic As String
	Private sNomeMae As String
	Private sProfissaoMae As String
	Private sNacionalidadeMae As String
	Private sNomePai As String
	Private sProfissaoPai As String
	Private sNacionalidadePai As String
	Private sDataNascimento As String
	Private sEstadoNascimento As String
	Private sLocalNascimento As String
	Private sSexo As String
	Private sEstadoCivil As String
	Private sNacionalidade As String
	Private sDINumero As String
	Private sDIDataEmissao As String
	Private sDIOrgaoEmissor As String
	Private sDIEstado As String
	Private sProfissao As String
	Private sProfisNomeConselho As String
	Private sProfisRegiaoConselho As String
	Private sProfisSiglaConselho As String
	Private sNroRegProfis As String
	Private sPISNumeroDigito As String
	Private sPISDataCadastramento As String
	Private sPISCodBanco As String
	Private sPISDescrBanco As String
	Private sCTPSNumero As String
	Private sCTPSSerie As String
	Private sCTPSDtEmissao As String
	Private sCTPSEstado As String
	Private sGrauInstrucao As String
	Private sCNHNumero As String
	Private sCNHCategoria As String
	Private sCNHDtVencimento As String
	Private sTpFtrSangue As String
	Private sDoador As String
	Private sDataUltimaDoacao As String
	Private sEstrangCartNro As String
	Private sEstrangRENro As String
	Private sNaturalizado As String
	Private sDecretoNaturalizacao As String
	Private sTipoDeVisto As String
	Private sDataVenctoVisto As String
	Private sDataVenctoCTPS As String
	Private sDataVenctoDI As String
	Private sCasadoBrasileiro As String
	Private sDataChegada As String
	Private sFisAltura As String
	Private sFisPeso As String
	Private sFisCorCabelo As String
	Private sFisCorOlhos As String
	Private sManequim As String
	Private sNumeroCalcado As String
	Private sDeficFisico As String
	Private sNroCamisa As String
	Private sFumante As String
	Private sTipoDeficiencia As String
	Private sCodPaisNascto As String
	Private sNroRIC As String
	Private sOrgEmisRIC As String
	Private sDtExpRIC As String
	Private sDtExpOC As String
	Private sDtValidadeOC As String
	Private sEstrangComFilhoBras As String
	Private sColabRecebAposent As String
	Private sCodCargoPretendido As String
	Private sCodCargoAlternativo As String
	Private sRemMinPretend As String
	Private sRemMaxPretend As String
	Private sEmpregado As String
	Private sDisponivelViagem As String
	Private sTransfCidade As String
	Private sTransfEstado As String
	Private sTransfPais As String
	Private sRecomendadoPor As String
	Private sNroVaga As String
	Private sObservacao As String
	Private sManterNoCadastro As String
	Private sVeiculoProprio As String
	''' <summary>
	''' Despite the s prefix these six fields are Short, not String, so code that assigns them needs
	''' numeric values.
	''' </summary>
	Private sPossuiCarro As Short
	Private sPossuiMoto As Short
	Private sExerceAtivCarro As Short
	Private sExerceAtivMoto As Short
	Private sHabRegulCarro As Short
	Private sHabRegulMoto As Short
	Private sFonteRecrutamento As String
	Private sNotaConcurso As String
	
	''' <summary>
	''' A public Long field, 64-bit in VB.NET, that any holder of the object can read or change
	''' directly, bypassing the setters.
	''' </summary>
	Public sPackAtual As Long
	
	
	''' <summary>
	''' Callers subscribe with WithEvents or AddHandler to receive status messages and progress
	''' while the import runs.
	''' </summary>
	Public Event Status As StatusEventHandler
	Public Event Progresso As ProgressoEventHandler
	
	Public Property DBConexaoOrigem() As ADODB.Connection
		Get
			DBConexaoOrigem = mCnxOrg
		End Get
		Set(ByVal Value As ADODB.Connection)
			' The New connection is replaced at once by Value. After the setter, mCnxOrg points to
			' the caller's own object, so opening, closing or starting a transaction on either
			' side affects both.
			mCnxOrg = New ADODB.Connection
			mCnxOrg = Value
		End Set
	End Property
	
	Public Property DBConexao() As ADODB.Connection
		Get 
			DBConexao = mCnxDst
		End Get
		Set(ByVal Value As ADODB.Connection)
			' As with the origin, mCnxDst ends up as the caller's own connection object, shared
			' and not copied.
			mCnxDst = New ADODB.Connection
			mCnxDst = Value
		End Set
	End Property
	
	Public WriteOnly Property DBClasseOrigem() As Short
		Set(ByVal Value As Short)
			mClsBDOrg = Value
		End Set
	End Property
	
	Public WriteOnly Property DBClasse() As Short
		Set(ByVal Value As Short)
			mClsBDDst = Value
		End Set
	End Property
	
	''' <summary>
	''' The company code is stored unchanged, with no checks for empty or null.
	''' </summary>
	Public WriteOnly Property CodEmpresa() As String
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public WriteOnly Property CdCustom() As String
		Set(ByVal Value As String)
			mCdCustom = Value
		End Set
	End Property
	
	Public WriteOnly Property CodProcessoSeletivo() As String
		Set(ByVal Value As String)
			mCodProcessoSeletivo = Value
		End Set
	End Property
	
	
	
	''' <summary>
	''' NroFilial and NroFilialChave are stored separately, so the two branch numbers can differ.
	''' </summary>
	Public WriteOnly Property NroFilial() As Short
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	Public WriteOnly Property NroEstacao() As Short
		Set(ByVal Value As Short)
			mNroEstacao = Value
		End Set
	End Property
	
	Public WriteOnly Property NroFilialChave() As Short
		Set(ByVal Value As Short)
			mNroFilialChave = Value
		End Set
	End Property
	
	''' <summary>
	''' Every setter from here down only stores its value. No validation or range check is done, and
	''' a later call overwrites an earlier one.
	''' </summary>
	Public WriteOnly Property DesprezaMapa() As Short
		Set(ByVal Value As Short)
			mDesprezaMapa = Value
		End Set
	End Property
	
	Public WriteOnly Property Reprocessa() As Short
		Set(ByVal Value As Short)
			mReprocessa = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoPessoa() As String
		Set(ByVal Value As String)
			mTipoPessoa = Value
		End Set
	End Property
	
	Public WriteOnly Property CodAgrupMatr() As String
		Set(ByVal Value As String)
			mCodAgrupMatr = Value
		End Set
	End Property
	
	Public WriteOnly Property NaturezaPessoa() As Short
		Set(ByVal Value As Short)
			mNatPessoa = Value
		End Set
	End Property
	
	Public WriteOnly Property TipoCadastro() As Short
		Set(ByVal Value As Short)
			mTipoCadastro = Value
		End Set
	End Property
	
	Public WriteOnly Property TratamentoErro() As Short
		Set(ByVal Value As Short)
			mTratamErro = Value
		End Set
	End Property
	
	''' <summary>
	''' Both directory paths are kept as given, with no trailing-separator handling at this point.
	''' </summary>
	Public WriteOnly Property DirTemp() As String
		Set(ByVal Value As String)
			mDirTemp = Value
		End Set
	End Property
	
	Public WriteOnly Property DSN() As String
		Set(ByVal Value As String)
			mDSN = Value
		End Set
	End Property
	
	
	
	Public WriteOnly Property DirArqs() As String
		Set(ByVal Value As String)
			mDirArqs = Value
		End Set
	End Property
	
	''' <summary>
	''' The seven section setters from here on map one-to-one onto the selector fields
	''' mFormacaoEscolar through mConhecEsp.
	''' </summary>
	Public WriteOnly Property FormacaoEscolar() As Short
		Set(ByVal Value As Short)
			mFormacaoEscolar = Value
		End Set
	End Property
	
	Public WriteOnly Property Curso() As Short
		Set(ByVal Value As Short)
			mCurso = Value
		End Set
	End Property
	
	Public WriteOnly Property Experiencia() As Short
		Set(ByVal Value As Short)
			mExperiencia = Value
		End Set
	End Property
	
	Public WriteOnly Property Referencia() As Short
		Set(ByVal Value As Short)
			mReferencia = Value
		End Set
	End Property
	
	Public WriteOnly Property AInteresse() As Short
		Set(ByVal Value As Short)
			mAInteresse = Value
		End Set
	End Property
	
	Public WriteOnly Property OutrasExp() As Short
		Set(ByVal Value As Short)
			mOutrasExp = Value
		End Set
	End Property
	
	Public WriteOnly Property ConhecEsp() As Short
		Set(ByVal Value As Short)
			mConhecEsp = Value
		End Set
	End Property
	
	
	
End Class 
