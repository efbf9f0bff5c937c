' Builds and tears down the import object. The constructor sets the two database class fields to
' -1 and every text field to an empty string before it runs Class_Initialize_VB6. The text fields
' cover paths, company and person codes, message and phase text, the per-section buffers and the
' person's personal, document and application data. Dispose hands all cleanup to
' Class_Terminate_VB6. The two delegate types give the shape of the progress and status callbacks.
Option Strict Off
Option Explicit On

Imports CRLib80
Imports CRLib80.CR_Classes
Imports CRLib80.CR_Telas
Imports CRLib80.CR_VBLibrary
Imports CRLib80.CR_Const
Imports CRLib80.CR_String
Imports CRLib80.CR_Array
Imports CRLib80.CR_File
Imports CRSql80.CR_Sql
Imports CREmpMgr80.CR_EmpMgr

Imports ADODB

Partial Friend Class o77CVImportaTXT
    Implements System.IDisposable

    ''' <summary>
    ''' Progress callback that gets the total and the current count. Cancela is ByRef, so a handler
    ''' can set it to True and the code that raised the event sees the new value once the handler
    ''' returns.
    ''' </summary>
    Public Delegate Sub ProgressoEventHandler(ByVal Total As Integer, ByVal Cont As Integer, ByVal GFlood As Short, ByVal Flood As Short, ByRef Cancela As Boolean)
    ''' <summary>
    ''' Status callback that carries a numeric code, a description, a title and a crEnumTipoErro
    ''' value that classes the message.
    ''' </summary>
    Public Delegate Sub StatusEventHandler(ByVal Codigo As Integer, ByVal Descricao As String, ByVal Titulo As String, ByVal Tipo As crEnumTipoErro)

    'Variaveis para arquivo

    Public Sub New()

        ' Both database class fields start at -1 rather than 0, so any code that compares them
        ' with -1 can tell that no value was assigned.
        mClsBDOrg = -1
        mClsBDDst = -1
        mDirTemp = ""
        mDSN = ""
        mCodEmpresa = ""
        mTipoPessoa = ""
        mCodAgrupMatr = ""
        mCdCustom = ""
        mCodProcessoSeletivo = ""
        mDirArqs = ""

        mMsgErro = ""
        mTitulo = ""
        mFase = ""

        ' Each per-section buffer starts empty, so content is only present after it has been
        ' filled during the object's lifetime.
        mBufferDP = ""
        mBufferDF = ""
        mBufferDC = ""
        mBufferFE = ""
        mBufferCR = ""
        mBufferEX = ""
        mBufferRF = ""
        mBufferAI = ""
        mBufferOE = ""
        mBufferCE = ""

        sNroCPFPessoa = ""
        sNomeExtenso = ""
        sNomeReduzido = ""
        sEndBairro = ""
        sEndCEP = ""
        sEmail = ""
        sEndCidade = ""
        sEndComplem = ""
        sEndEstado = ""
        sEndNumero = ""
        sEndRua = ""
        sFax = ""
        sLocalizacao = ""
        sTelefone = ""
        sTelCelular = ""
        sTelComercial = ""
        sTelCelularExtra = ""
        sRamal = ""

        sNomeMae = ""
        sProfissaoMae = ""
        sNacionalidadeMae = ""
        sNomePai = ""
        sProfissaoPai = ""
        sNacionalidadePai = ""
        sDataNascimento = ""
        sEstadoNascimento = ""
        sLocalNascimento = ""
        sSexo = ""
        sEstadoCivil = ""
        sNacionalidade = ""
        sDINumero = ""
        sDIDataEmissao = ""
        sDIOrgaoEmissor = ""
        sDIEstado = ""
        sProfissao = ""
        sProfisNomeConselho = ""
        sProfisRegiaoConselho = ""
        sProfisSiglaConselho = ""
        sNroRegProfis = ""
        sPISNumeroDigito = ""
        sPISDataCadastramento = ""
        sPISCodBanco = ""
        sPISDescrBanco = ""
        sCTPSNumero = ""
        sCTPSSerie = ""
        sCTPSDtEmissao = ""
        sCTPSEstado = ""
        sGrauInstrucao = ""
        sCNHNumero = ""
        sCNHCategoria = ""
        sCNHDtVencimento = ""
        sTpFtrSangue = ""
        sDoador = ""
        sDataUltimaDoacao = ""
        sEstrangCartNro = ""
        sEstrangRENro = ""
        sNaturalizado = ""
        sDecretoNaturalizacao = ""
        sTipoDeVisto = ""
        sDataVenctoVisto = ""
        sDataVenctoCTPS = ""
        sDataVenctoDI = ""
        sCasadoBrasileiro = ""
        sDataChegada = ""
        sFisAltura = ""
        sFisPeso = ""
        sFisCorCabelo = ""
        sFisCorOlhos = ""
        sManequim = ""
        sNumeroCalcado = ""
        sDeficFisico = ""
        sNroCamisa = ""
        sFumante = ""
        sTipoDeficiencia = ""

        sCodCargoPretendido = ""
        sCodCargoAlternativo = ""
        sRemMinPretend = ""
        sRemMaxPretend = ""
        sEmpregado = ""
        sDisponivelViagem = ""
        sTransfCidade = ""
        sTransfEstado = ""
        sTransfPais = ""
        sRecomendadoPor = ""
        sNroVaga = ""
        sObservacao = ""
        sManterNoCadastro = ""
        sVeiculoProprio = ""
        sFonteRecrutamento = ""
        sNotaConcurso = ""

        ' Runs last, after every field has been reset, so the initialize routine always starts
        ' from these known values.
        Call Class_Initialize_VB6()

    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Cleanup runs through Dispose(True). SuppressFinalize then keeps the runtime from
        ' finalizing this object again later.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is ignored. Class_Terminate_VB6 runs the same way whether or not it
        ' is called from Dispose.
        Call Class_Terminate_VB6()
    End Sub
#End Region

End Class
