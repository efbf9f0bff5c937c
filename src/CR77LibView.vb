Option Strict Off
Option Explicit On

Imports System.IO
Imports Curric

'TITLE:     CR77LibView
'PURPOSE:   Screen helpers of the module: the MDI form (FMDI), the company lists,
'           centring of forms, the MDI background image and the screen recorder.

Namespace Global

    Module CR77LibView

        ''' <summary>The MDI form of the module (set by CR_s76SetMDI in MDIForm_Load).</summary>
        Public FMDI As MDICurriculo
        ''' <summary>Screen the MDI form is on (0 or 1).</summary>
        Public FMDINroTela As Short

        ' Programa de gravacao de tela, ao lado do programa
        Public Const ARQ_GRAVADOR As String = "GravadorTela.exe"

        ' Imagem de fundo ja aplicada ao MDI
        Private sImgFundoAtual As String = ""

        Public Sub CR_s76SetMDI(ByVal pForm As MDICurriculo)
            FMDI = pForm
        End Sub

        ''' <summary>
        ''' Companies the logged user may use, as "code - name": all of EMPRESA for level 0,
        ''' otherwise those of SIS_USUARIO_EMPRESA.
        ''' </summary>
        Private Function fEmpresasUsuario(ByVal pUsuario As String, ByVal pNivel As Short) As List(Of String)
            Dim itens As New List(Of String)
            Dim lista As List(Of Object())
            If pNivel = 0 Then
                lista = CR77Lib.CR_fLeRegistros("SELECT CodEmpresa, NomeEmpresa FROM EMPRESA ORDER BY CodEmpresa")
            Else
                lista = CR77Lib.CR_fLeRegistros("SELECT E.CodEmpresa, E.NomeEmpresa FROM EMPRESA E INNER JOIN SIS_USUARIO_EMPRESA U ON U.CodEmpresa = E.CodEmpresa WHERE U.CodUsuario = ? ORDER BY E.CodEmpresa", pUsuario)
            End If
            For Each linha As Object() In lista
                itens.Add(Trim(CR77Lib.CR_fTexto(linha(0))) & " - " & Trim(CR77Lib.CR_fTexto(linha(1))))
            Next
            Return itens
        End Function

        ''' <summary>
        ''' Fills the MDI's company combo with the companies of the user. Nothing is chosen: the
        ''' selection panel stays open. False (with a message) when the user has none.
        ''' </summary>
        Public Function CR_f76CarregaEmpresasUsuario() As Boolean
            Dim itens As List(Of String)

            If FMDI Is Nothing Then Return False
            Try
                itens = fEmpresasUsuario(CR77LibLogin.HSIS.UsrNome, CR77LibLogin.HSIS.UsrNivel)
            Catch ex As Exception
                CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Seleção de Empresa", 0)
                Return False
            End Try
            If itens.Count = 0 Then
                MsgBox("Nenhuma empresa disponível para o usuário " & CR77LibLogin.HSIS.UsrNome & "!", MsgBoxStyle.Critical, "Seleção de Empresa")
                Return False
            End If

            With FMDI.cbEmpresa
                .Clear()
                For Each s As String In itens
                    .AddItem(s)
                Next
            End With
            FMDI.picSelEmp.Visible = True

            ' The company chosen last (kept by cbEmpresa_Click) is chosen again, which starts it.
            Dim sUltima As String = fUltimaEmpresa()
            For i As Integer = 0 To itens.Count - 1
                If sUltima <> "" AndAlso Trim(Left(itens(i), InStr(itens(i), "-") - 1)) = sUltima Then
                    FMDI.cbEmpresa.ListIndex = i
                    Exit For
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' The company code that cbEmpresa_Click keeps for the current user under
        ''' HKCU\SOFTWARE\(vendor folder)\(VERSAO)\UltimaSelecao; "" when there is none.
        ''' </summary>
        Private Function fUltimaEmpresa() As String
            Dim pastas As New List(Of String)
            Dim sValor As String
            With CR77Lib.oRegistry
                .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.CR_HKEY_CURRENT_USER
                .CR_PermanentKey = "SOFTWARE"
                .CR_SubKey = ""
                If Not .CR_ListaChaves("") Then Return ""
                Do While .CR_GetChave(CShort(pastas.Count)) <> ""
                    pastas.Add(.CR_GetChave(CShort(pastas.Count)))
                Loop
                For Each sPasta As String In pastas
                    .CR_SubKey = sPasta & "\" & CR77LibLogin.HSIS.VERSAO
                    sValor = .CR_LeValor("UltimaSelecao", "Empresa")
                    If sValor <> "" Then Return sValor
                Next
            End With
            Return ""
        End Function

        ''' <summary>
        ''' Fills a checked list with the companies of a user ("code - name") and checks the
        ''' company pCodEmpresa.
        ''' </summary>
        Public Sub CR_sCarregaEmpresasLstBox(ByVal pLista As VBLibrary.VB6CheckedListBox, ByVal pUsuario As String, ByVal pNivel As Short, ByVal pCodEmpresa As String)
            Dim itens As List(Of String)
            Try
                itens = fEmpresasUsuario(pUsuario, pNivel)
            Catch ex As Exception
                CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Carrega Empresas", 0)
                Exit Sub
            End Try
            pLista.Clear()
            For Each s As String In itens
                pLista.AddItem(s)
                If Trim(Left(s, InStr(s, "-") - 1)) = Trim(If(pCodEmpresa, "")) Then
                    pLista.Selected(pLista.ListCount - 1) = True
                End If
            Next
        End Sub

        ''' <summary>
        ''' Centres a form: inside the MDI area for an MDI child, over the MDI form otherwise
        ''' (or on the screen when there is none).
        ''' </summary>
        Public Sub CR_s76CenterForm(ByVal pForm As Object)
            Dim f As Form = TryCast(pForm, Form)
            Dim area As Rectangle
            Dim cli As MdiClient = Nothing

            If f Is Nothing Then Exit Sub
            If f.IsMdiChild Then
                For Each c As Control In f.MdiParent.Controls
                    If TypeOf c Is MdiClient Then cli = CType(c, MdiClient)
                Next
                If cli IsNot Nothing Then
                    area = cli.ClientRectangle
                Else
                    area = f.MdiParent.ClientRectangle
                End If
            ElseIf FMDI IsNot Nothing AndAlso Not FMDI.IsDisposed AndAlso FMDI.Visible AndAlso Not f Is FMDI Then
                area = FMDI.Bounds
            Else
                area = Screen.FromControl(f).WorkingArea
            End If
            f.StartPosition = FormStartPosition.Manual
            f.Location = New Point(area.Left + Math.Max(0, (area.Width - f.Width) \ 2), area.Top + Math.Max(0, (area.Height - f.Height) \ 2))
        End Sub

        ''' <summary>
        ''' Background image of the MDI: "Fundo" + customer id (or "Fundo") with extension
        ''' .jpg, .png or .bmp beside the program. Nothing is drawn when there is no such file.
        ''' </summary>
        Public Sub CR_s76SetaImgFundo(ByVal pCustomID As String)
            Dim sDir As String
            Dim sArq As String = ""

            If FMDI Is Nothing OrElse FMDI.IsDisposed Then Exit Sub
            sDir = CR77Lib.CR_fDiretorioPrograma()
            For Each sNome As String In New String() {"Fundo" & Trim(If(pCustomID, "")), "Fundo"}
                For Each sExt As String In New String() {".jpg", ".png", ".bmp"}
                    If sArq = "" AndAlso File.Exists(Path.Combine(sDir, sNome & sExt)) Then
                        sArq = Path.Combine(sDir, sNome & sExt)
                    End If
                Next
            Next
            If sArq = "" OrElse sArq = sImgFundoAtual Then Exit Sub

            Try
                Using fs As New FileStream(sArq, FileMode.Open, FileAccess.Read)
                    Using img As Image = Image.FromStream(fs)
                        FMDI.BackgroundImage = New Bitmap(img)
                    End Using
                End Using
                FMDI.BackgroundImageLayout = ImageLayout.Center
                sImgFundoAtual = sArq
            Catch ex As Exception
                ' Imagem ilegivel: o fundo fica liso.
                sImgFundoAtual = sArq
            End Try
        End Sub

        ''' <summary>Starts the screen recorder that lies beside the program.</summary>
        Public Sub sAbreGravador()
            Dim sArq As String = Path.Combine(CR77Lib.CR_fDiretorioPrograma(), ARQ_GRAVADOR)
            If Not File.Exists(sArq) Then
                MsgBox("Gravador de tela não encontrado:" & vbCrLf & sArq, MsgBoxStyle.Information, "Gravador de Tela")
                Exit Sub
            End If
            Try
                Dim psi As New ProcessStartInfo(sArq)
                psi.WorkingDirectory = Path.GetDirectoryName(sArq)
                psi.UseShellExecute = False
                Process.Start(psi)
            Catch ex As Exception
                MsgBox("Não foi possível iniciar o gravador de tela." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Gravador de Tela")
            End Try
        End Sub

    End Module

End Namespace
