' Shared module-level state used across the application's forms, plus two routines.
' CV_fVerificaAcesso reads the current user's privilege for each of a fixed set of resource codes
' into CV_Rec. It then disables the matching FMDI menu items and toolbar buttons, and copies
' several privilege strings into the CV_sPrivilegio fields for later checks. fVerificaData checks
' a date string typed in one of several lengths and, for some layouts, rewrites it in place. Both
' report problems through oErr and return False on failure.
Option Strict Off
Option Explicit On

Imports System
Imports VBLibrary
Imports CRSegMgr80
Imports CRCadPes80
Imports CRRelMgr80.CR_Painel

Module A_CCrl

   Public CV_colNomePessoa As String = ""
   Public CV_colTipoPessoa As String = ""

   Public CV_colCodEvento As String = ""
   Public CV_colCodCurso As String = ""
   Public CV_colCodAgrupMatr As String = ""
   Public CV_colCodEmpresa As String = ""
   Public oFator As CRFatorMgr80.CRGerenciadorFatores

   ''' <summary>
   ''' Privilege strings filled by CV_fVerificaAcesso. Most are assigned only when their parent menu
   ''' group passes its check, so otherwise they keep their earlier value, initially "".
   ''' CV_sPrivilegioEntrEmisFi and CV_sPrivilegioEntrTabRes are not assigned in this module.
   ''' </summary>
   Public CV_sPrivilegioUsuario As String = ""
   Public CV_sPrivilegioMapCargos As String = ""
   Public CV_sPrivilegioImpCurriculo As String = ""
   Public CV_sPrivilegioCursoForEsc As String = ""
   Public CV_sPrivilegioTpAgenda As String = ""

   Public CV_sPrivilegioEntrTipQst As String = ""
   Public CV_sPrivilegioEntrGrpQst As String = ""
   Public CV_sPrivilegioEntrCadQst As String = ""
   Public CV_sPrivilegioEntrMontFi As String = ""
   Public CV_sPrivilegioEntrEmisFi As String = ""
   Public CV_sPrivilegioEntrTabRes As String = ""

   Public CV_colOperacao As Short
   Public CV_colRetorno As Boolean
   Public CV_colNroMatric As Integer
   Public CV_colNroFilial As Short
   Public CV_colCodPessoa As Integer
   Public CV_colCandidato As Short
   Public CV_colOpcCurr As crEnumCVSegmento
   Public CV_colNroSeq As Short
   ''' <summary>
   ''' One entry per resource code, indices 0 to 15, built by CV_fVerificaAcesso. That function
   ''' erases the array on every exit path, so it holds nothing once the call returns.
   ''' </summary>
   Public CV_Rec() As TD_Recurso

   Public CV_crsOperacao As Short
   Public CV_crsDataCurso As Object
   Public CV_crsCodCurso As String = ""

   Public CV_agdNroFilial As Short
   Public CV_agdData As Object
   Public CV_agdCodigo As String = ""
   Public CV_agdHora As String = ""

   Public P_agdModoAbre As Short
   Public CV_sCodigo As String = ""
   Public CV_sDenom As String = ""

   Public T_QST() As TD_Questao
   Public T_Tab() As TD_Tabulacao
   Public T_tabModoTabular As Short

   Public S_edlCodFicha As String = ""
   Public S_edlDenomFicha As String = ""

   Public RgQuadalio As Short
   ''' <summary>
   ''' Win32 ANSI ShellExecute declaration. Nothing in this module calls it.
   ''' </summary>
   Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

   ''' <summary>
   ''' Runs in two passes. First it asks CRSegMgr80.RecursoSistema for each resource of the module
   ''' and stores its individual privilege in CV_Rec. Then it walks CV_Rec in index order and
   ''' switches off menus and toolbar buttons the user may not use. Users with UsrNivel 0 skip both
   ''' passes, and the function returns True with nothing disabled.
   ''' </summary>
   Public Function CV_fVerificaAcesso() As Boolean
      ' -----------------------------------------------
      ' Objetivo: Montar array CV_Rec() de
      '           privilégios de acesso do usuario
      ' -----------------------------------------------
      Dim bCriou As Short
      ' Set by ENTRADMCAD and read by the four ENTA* entries. It works like bCriou, but for the
      ' entry-administration submenu.
      Dim bCriouEntr As Short
      On Error GoTo lErro

      Dim oSis As New CRSegMgr80.RecursoSistema
      Dim iX As Short

      ' Default result. Only the "no resources found" case and the error handler turn it to False.
      CV_fVerificaAcesso = True

      If HSIS.UsrNivel <> 0 Then
         ' não está acessando via oportunidades
         ' de recursos (não é o administrador)
         ' Nível do usuário não é o administrador
         ' Obtem todos os recursos do usuario
         ReDim CV_Rec(16)

         ' ReDim CV_Rec(16) gives indices 0 to 16, but only 0 to 15 are used. Each entry is first
         ' seeded with the user's level privilege, so a resource the search never returns keeps
         ' that level privilege.
         For iX = 0 To 15
            CV_Rec(iX).Privilegio = HSIS.UsrPrivilegioNivel
            VB6Methods.DoEvents6()
         Next

         VB6Methods.DoEvents6()

         ' The index order matters to the second loop. bCriou is reused by three groups, so each
         ' parent code must come before its children: CADASTRO before CURSFORESC to ENTAMONTFI,
         ' RELAT before ESTATESC and ENTRADM, and IMPORT before MAPCARGO and IMPORTA.
         CV_Rec(0).CodRecurso = "CADASTRO"
         CV_Rec(1).CodRecurso = "CURSFORESC"
         CV_Rec(2).CodRecurso = "ACSAGENDAM"
         CV_Rec(3).CodRecurso = "ENTRADMCAD"
         CV_Rec(4).CodRecurso = "ENTATIPQST"
         CV_Rec(5).CodRecurso = "ENTAGRPQST"
         CV_Rec(6).CodRecurso = "ENTACADQST"
         CV_Rec(7).CodRecurso = "ENTAMONTFI"
         CV_Rec(8).CodRecurso = "MANUT"
         CV_Rec(9).CodRecurso = "IMPRIME"
         CV_Rec(10).CodRecurso = "RELAT"
         CV_Rec(11).CodRecurso = "ESTATESC"
         CV_Rec(12).CodRecurso = "ENTRADM"
         CV_Rec(13).CodRecurso = "IMPORT"
         CV_Rec(14).CodRecurso = "MAPCARGO"
         CV_Rec(15).CodRecurso = "IMPORTA"

         With oSis
            .NroModulo = HSIS.NroModulo
            .CodUsuario = HSIS.UsrNome
            .CustomID = HSIS.CustomID

            ' Starts the enumeration of resources for this module and user. If it ends at once
            ' with crFinalTabela, the function returns False without touching any menu, but the
            ' cleanup at Concluido still runs.
            .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crRecursosModulo)
            If .Retorno = CRSegMgr80.crEnumRetBusca.crFinalTabela Then
               CV_fVerificaAcesso = False
               GoTo Concluido
            End If

            ' Each crOk result carries one resource. Its individual privilege overwrites the
            ' seeded value, and item IDs not in the list are ignored. Any other return code ends
            ' the loop.
            Do While .Retorno = CRSegMgr80.crEnumRetBusca.crOk
               Dim sRecurso As String = .ItemID
               Select Case sRecurso
                  Case "CADASTRO"
                     CV_Rec(0).Privilegio = .PrivilegioIndividual

                  Case "CURSFORESC"
                     CV_Rec(1).Privilegio = .PrivilegioIndividual

                  Case "ACSAGENDAM"
                     CV_Rec(2).Privilegio = .PrivilegioIndividual

                  Case "ENTRADMCAD"
                     CV_Rec(3).Privilegio = .PrivilegioIndividual

                  Case "ENTATIPQST"
                     CV_Rec(4).Privilegio = .PrivilegioIndividual

                  Case "ENTAGRPQST"
                     CV_Rec(5).Privilegio = .PrivilegioIndividual

                  Case "ENTACADQST"
                     CV_Rec(6).Privilegio = .PrivilegioIndividual

                  Case "ENTAMONTFI"
                     CV_Rec(7).Privilegio = .PrivilegioIndividual

                  Case "MANUT"
                     CV_Rec(8).Privilegio = .PrivilegioIndividual

                  Case "IMPRIME"
                     CV_Rec(9).Privilegio = .PrivilegioIndividual

                  Case "RELAT"
                     CV_Rec(10).Privilegio = .PrivilegioIndividual

                  Case "ESTATESC"
                     CV_Rec(11).Privilegio = .PrivilegioIndividual

                  Case "ENTRADM"
                     CV_Rec(12).Privilegio = .PrivilegioIndividual

                  Case "IMPORT"
                     CV_Rec(13).Privilegio = .PrivilegioIndividual

                  Case "MAPCARGO"
                     CV_Rec(14).Privilegio = .PrivilegioIndividual

                  Case "IMPORTA"
                     CV_Rec(15).Privilegio = .PrivilegioIndividual

               End Select
               .BuscaProximo(CRSegMgr80.crEnumModoBusca.crRecursosModulo)
               VB6Methods.DoEvents6()
            Loop
         End With

         ' Second pass. Because Select Case matches on CodRecurso, each entry reaches its own case
         ' once, in array order.
         For iX = 0 To 15
            Select Case CV_Rec(iX).CodRecurso
               Case "CADASTRO"
                  ' A failed modify check on CADASTRO disables the whole Cadastros menu. Setting
                  ' bCriou = 1 then makes the child cases skip their checks, so their privilege
                  ' fields are not updated.
                  If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, CRSegMgr80.crEnumPrivilegios.crModifica, 1) Then
                     FMDI.mnuCadastros.Enabled = False
                     bCriou = 1
                  Else
                     bCriou = 0
                  End If

               Case "CURSFORESC"
                  If bCriou = 0 Then
                     CV_sPrivilegioCursoForEsc = (CV_Rec(iX).Privilegio)
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioCursoForEsc, crEnumPrivilegios.crModifica, 1) Then

                        FMDI.mnuCadOpc_000.Enabled = False

                     Else
                        ' Exit Select only leaves this case. On success the menu item keeps its
                        ' current state.
                        Exit Select
                     End If
                  End If


               Case "ACSAGENDAM"
                  If bCriou = 0 Then
                     CV_sPrivilegioTpAgenda = (CV_Rec(iX).Privilegio)
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioTpAgenda, crEnumPrivilegios.crModifica, 1) Then

                        FMDI.mnuCadOpc_001.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               ' ENTRADMCAD is itself a child of CADASTRO. When CADASTRO failed, bCriouEntr is
               ' forced to 1, so all four ENTA* submenu checks are skipped as well.
               Case "ENTRADMCAD"
                  If bCriou = 0 Then
                     If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crModifica, 1) Then
                        FMDI.mnuCadOpc_003.Enabled = False
                        bCriouEntr = 1
                     Else
                        bCriouEntr = 0
                     End If
                  Else
                     bCriouEntr = 1
                  End If


               Case "ENTATIPQST"
                  If bCriouEntr = 0 Then
                     CV_sPrivilegioEntrTipQst = (CV_Rec(iX).Privilegio)
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioEntrTipQst, crEnumPrivilegios.crModifica, 1) Then
                        FMDI.mnuCadEntrAdmOpc_000.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "ENTAGRPQST"
                  If bCriouEntr = 0 Then
                     CV_sPrivilegioEntrGrpQst = (CV_Rec(iX).Privilegio)
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioEntrGrpQst, crEnumPrivilegios.crModifica, 1) Then

                        FMDI.mnuCadEntrAdmOpc_001.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "ENTACADQST"
                  If bCriouEntr = 0 Then
                     CV_sPrivilegioEntrCadQst = (CV_Rec(iX).Privilegio)
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioEntrCadQst, crEnumPrivilegios.crModifica, 1) Then

                        FMDI.mnuCadEntrAdmOpc_002.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "ENTAMONTFI"
                  If bCriouEntr = 0 Then
                     CV_sPrivilegioEntrMontFi = (CV_Rec(iX).Privilegio)
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioEntrMontFi, crEnumPrivilegios.crModifica, 1) Then

                        FMDI.mnuCadEntrAdmOpc_004.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "MANUT"
                  ' MANUT does not depend on bCriou. A failed modify check here can still disable
                  ' mnuCadastros after CADASTRO passed, and it also disables the PESSOA toolbar
                  ' button found by key.
                  CV_sPrivilegioUsuario = (CV_Rec(iX).Privilegio)
                  If Not CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, crEnumPrivilegios.crModifica, 1) Then
                     FMDI.mnuCurric.Enabled = False
                     CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("PESSOA").Enabled = False
                     FMDI.mnuCadastros.Enabled = False
                  End If

               Case "IMPRIME"
                  CV_sPrivilegioImpCurriculo = (CV_Rec(iX).Privilegio)
                  ' Printing is tested against crExecuta rather than crModifica. The privilege
                  ' string is stored before the check, whatever its result.
                  If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crExecuta, 1) Then
                     CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("IMPRIME").Enabled = False
                     FMDI.mnuImprOpc_000.Enabled = False
                  End If


               Case "RELAT"
                  If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crModifica, 1) Then
                     FMDI.mnuImpressao.Enabled = False
                     ' Restarts bCriou for the report group, so the value left by CADASTRO no
                     ' longer matters from here on.
                     bCriou = 1
                  Else
                     bCriou = 0
                  End If

               Case "ESTATESC"
                  If bCriou = 0 Then

                     If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crExecuta, 1) Then

                        FMDI.mnuImprOpc_001.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "ENTRADM"
                  If bCriou = 0 Then

                     If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crExecuta, 1) Then

                        FMDI.mnuImprOpc_002.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "IMPORT"
                  If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crModifica, 1) Then
                     FMDI.mnuImporta.Enabled = False
                     ' Restarts bCriou again, this time for MAPCARGO and IMPORTA.
                     bCriou = 1
                  Else
                     bCriou = 0
                  End If

               Case "MAPCARGO"
                  ' Unlike the other child privileges, this one is stored before the parent flag
                  ' is tested, so it is set even when IMPORT failed.
                  CV_sPrivilegioMapCargos = (CV_Rec(iX).Privilegio)
                  If bCriou = 0 Then
                     If Not CR_f76ChecaUsrPriv(CV_sPrivilegioMapCargos, crEnumPrivilegios.crModifica, 1) Then

                        FMDI.mnuImporOpc_000.Enabled = False

                     Else
                        Exit Select
                     End If
                  End If


               Case "IMPORTA"
                  If bCriou = 0 Then
                     If Not CR_f76ChecaUsrPriv(CV_Rec(iX).Privilegio, crEnumPrivilegios.crExecuta, 1) Then
                        FMDI.mnuImporOpc_002.Enabled = False
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("IMPORTA").Enabled = False
                     End If
                  End If

            End Select
            VB6Methods.DoEvents6()
         Next
         CV_fVerificaAcesso = True
      End If

Concluido:
      oSis = Nothing
      ' Runs on success, on an empty search and after errors, so callers can only read the
      ' privileges through the CV_sPrivilegio fields.
      VB6ArrayMethods.Erase6(CV_Rec)

      Exit Function

lErro:
      ' Shows the runtime error through oErr, with iX reused as the return holder. The function
      ' then returns False after the same cleanup, even though some menus may already have been
      ' disabled.
      iX = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Verificação de Acesso", 0)
      CV_fVerificaAcesso = False
      Resume Concluido

   End Function

   ''' <summary>
   ''' The length of the trimmed-free input picks the layout: 4, 6, 7, 8 or 10 characters. Every
   ''' rejection shows a numbered message and exits with the default False; only reaching the end
   ''' returns True. Because pData is ByRef, 8-digit and six-digit month/year inputs are rewritten
   ''' for the caller.
   ''' </summary>
   Public Function fVerificaData(ByRef pData As String) As Boolean
      ' -----------------------------------------------
      ' Objetivo: Validar e formatar a data informada
      ' -----------------------------------------------
      On Error GoTo lErro

      Dim iDia As Short
      Dim iMes As Short
      Dim iAno As Short
      Dim iRet As Short

      ' Rejects an empty or all-blank string. Other lengths that match no branch get the same
      ' message at the final Else.
      If Trim(pData) = "" Then
         oErr.CR_Msg(22, 16, "Crítica")
         Exit Function
      End If

      ' Four characters pass with only a numeric check, with no range test and no reformatting.
      If VB6Methods.Len6(pData) = 4 Then
         If Not VB6Methods.IsNumeric6(pData) Then
            oErr.CR_Msg(168, 16, "Crítica")
            Exit Function
         End If

      ElseIf VB6Methods.Len6(pData) = 10 Then
         ' Ten characters are checked by oLib.CR_fIsDate and left as typed.
         If Not oLib.CR_fIsDate(pData) Then
            oErr.CR_Msg(22, 16, "Crítica")
            Exit Function
         End If

      ElseIf VB6Methods.Len6(pData) = 8 Then
         ' Eight characters are read as day (positions 1 to 2), month (3 to 4) and year (5 to 8).
         If Not VB6Methods.IsNumeric6(pData) Then
            oErr.CR_Msg(22, 16, "Crítica")
            Exit Function
         End If

         ' A year below 100 is rejected, so two-digit years in this position are refused.
         iAno = CShort(Val(Mid(pData, 5)))
         If iAno < 100 Then
            oErr.CR_Msg(704, 16, "Crítica")
            Exit Function
         End If

         iMes = CShort(Val(Mid(pData, 3, 2)))
         If iMes < 1 Or iMes > 12 Then
            oErr.CR_Msg(21, 16, "Crítica")
            Exit Function
         End If

         iDia = CShort(Val(Left(pData, 2)))
         ' The upper day bound comes from oLib.CR_fUltimoDiaMes for the given month and year, so
         ' the limit depends on the month.
         If iDia < 1 Or iDia > oLib.CR_fUltimoDiaMes(iMes, iAno) Then
            oErr.CR_Msg(705, 16, "Crítica")
            Exit Function
         End If

         ' Rebuilds the value from the parsed numbers as dd/mm/yyyy, so the caller gets the
         ' ten-character layout.
         pData = VB6Methods.Format6(iDia & "/" & iMes & "/" & iAno, "dd/mm/yyyy", 0, 0)

      ElseIf VB6Methods.Len6(pData) = 6 Or VB6Methods.Len6(pData) = 7 Then
         ' Six or seven characters are read as month and year, with the first two characters as
         ' the month.
         iMes = CShort(Val(Left(pData, 2)))
         If iMes < 1 Or iMes > 12 Then
            oErr.CR_Msg(21, 16, "Crítica")
            Exit Function
         End If

         ' With a slash in position 3 the value is accepted unchanged. Without it, the rest of the
         ' string is the year and pData is rewritten with a zero-padded month.
         If Mid(pData, 3, 1) = "/" Then
            iAno = CShort(Val(Mid(pData, 4)))
            If iAno < 100 Then
               oErr.CR_Msg(704, 16, "Crítica")
               Exit Function
            End If
         Else
            ' Without a slash, a seven-character input leaves five digits for the year. For
            ' example, "0199999" gives 99999, which CShort cannot hold, so the error handler
            ' rejects it.
            iAno = CShort(Val(Mid(pData, 3)))
            If iAno < 100 Then
               oErr.CR_Msg(704, 16, "Crítica")
               Exit Function
            End If

            pData = VB6Methods.Format6(iMes, "0#", 0, 0) & "/" & iAno
         End If

      Else
         oErr.CR_Msg(22, 16, "Crítica")
         Exit Function
      End If

      Return True

Concluido:
      Exit Function

lErro:
      ' Runtime errors, such as a CShort overflow, are shown through oErr and end the function
      ' with the default False.
      iRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Verificação de Data", 0)
      Resume Concluido

   End Function

End Module
