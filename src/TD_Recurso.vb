Option Strict Off
Option Explicit On

'TITLE:     Recurso Structure
'PURPOSE:   One resource (system resource code) and the privilege string the
'           logged user holds on it. CV_fVerificaAcesso fills an array of these.

Structure TD_Recurso

    ' Codigo do recurso (ex.: "CADASTRO", "CURSFORESC")
    Public CodRecurso As String

    ' Privilegio: 'S'/'N' por posicao (1 executa, 2 inclui/altera, 3 exclui, 4 imprime)
    Public Privilegio As String

End Structure
