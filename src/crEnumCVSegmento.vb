Option Strict Off
Option Explicit On

'TITLE:     crEnumCVSegmento
'PURPOSE:   Segments of the résumé (nodes of the tree in f77CurriculoNovo).
'           The values are the indexes of the segments in the "Quadro" list of
'           f77CurriculoImprime; cr9Unselected means no segment is selected.

Public Enum crEnumCVSegmento
    cr9Unselected = -1
    cr0Formacao = 0
    cr1Cursos = 1
    cr2Experiencia = 2
    cr3Referencia = 3
    cr4Perfil = 4
    cr5AreaInteresse = 5
    cr6Treinamentos = 6
    cr7OutrExper = 7
    cr8ConhecEsp = 8
    cr9EntrAdmissao = 9
    cr10HistoricoProfissional = 10
    cr11Divulgacoes = 11
    cr12Idiomas = 12
    cr13IdiomasK = 13
    cr14OrgaoClasseK = 14
End Enum
