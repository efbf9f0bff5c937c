Option Strict Off
Option Explicit On

'TITLE:     Tabulacao Structure
'PURPOSE:   One line of the tabulation of the admission-interview answers:
'           the frequency of one answer column of one question
'           (CRL_ENTRADM_TABIMP), or the text answers given to it.

Structure TD_Tabulacao

    Public NroOrdem As Short
    Public NroQuestao As Short
    Public CodQuestao As Short
    Public NroColunaResp As Short
    Public TipoResposta As Short
    Public TituloColuna As String
    Public FreqResposta As Short
    Public Percentual As Single
    Public TotalRespostas As Short

    ' Respostas textuais
    Public TextoResposta1 As String
    Public TextoResposta2 As String
    Public TextoResposta3 As String
    Public TextoResposta4 As String
    Public TextoResposta5 As String
    Public TextoResposta6 As String

End Structure
