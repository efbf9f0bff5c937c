Option Strict Off
Option Explicit On

'TITLE:     Questao Structure
'PURPOSE:   One question of an admission-interview form (ficha) as it is laid
'           out on the screen: the question (CRL_ENTRADM_FICHADET joined with
'           CRL_ENTRADM_QUESTAO and its type) and the person's answer to it
'           (CRL_ENTRADM_INDIV).

Structure TD_Questao

    ' Ficha (CRL_ENTRADM_FICHADET)
    Public CodFicha As String
    Public OrdemQuestao As Short
    Public CodQuestao As Short

    ' Questao (CRL_ENTRADM_QUESTAO) e tipo da questao
    Public CodGrupo As String
    Public TipoQuestao As Short
    Public TipoResposta As Short
    Public NroColunas As Short
    Public Texto As String
    Public Texto1 As String

    ' Resposta (CRL_ENTRADM_INDIV)
    Public ColunaResposta As Short
    Public TextoResposta1 As String
    Public TextoResposta2 As String
    Public TextoResposta3 As String
    Public TextoResposta4 As String
    Public TextoResposta5 As String
    Public TextoResposta6 As String
    Public SomaRespostas As Short

End Structure
