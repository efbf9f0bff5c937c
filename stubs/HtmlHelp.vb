' Stand-in for the Windows HTML Help viewer (the HtmlHelp call of the system's help control).
' It does not render compiled help: it shows, modeless, a plain window "Ajuda" that says which help
' file and topic were asked for and whether the file exists.
Option Strict Off
Option Explicit On

Namespace HHCtrl

    Public Module HtmlHelpApi

        Public Const HH_DISPLAY_TOPIC As Integer = 0
        Public Const HH_HELP_CONTEXT As Integer = &HF

        ''' <summary>Shows the help window (modeless, owned by hwndCaller's form when there is one); returns its handle.</summary>
        Public Function HtmlHelp(ByVal hwndCaller As IntPtr, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As IntPtr
            Dim sArq As String = If(pszFile, "").Trim()
            Dim sTopico As String
            If uCommand = HH_HELP_CONTEXT Then
                sTopico = "contexto " & dwData
            Else
                sTopico = "tópico inicial"
            End If
            Dim sSituacao As String
            If sArq = "" Then
                sSituacao = "Nenhum arquivo de ajuda foi indicado."
            ElseIf System.IO.File.Exists(sArq) Then
                sSituacao = "O arquivo existe. O conteúdo da ajuda compilada não é exibido nesta instalação."
            Else
                sSituacao = "O arquivo não foi encontrado."
            End If

            Dim frm As New Form()
            frm.Name = "frmAjuda"
            frm.Text = "Ajuda"
            frm.ClientSize = New Size(440, 180)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.MinimizeBox = False
            frm.ShowInTaskbar = False

            Dim txt As New TextBox()
            txt.Name = "txtAjuda"
            txt.Multiline = True
            txt.ReadOnly = True
            txt.ScrollBars = ScrollBars.Vertical
            txt.SetBounds(10, 10, 420, 125)
            txt.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txt.Text = "Arquivo de ajuda: " & sArq & vbCrLf &
                       "Tópico: " & sTopico & vbCrLf & vbCrLf & sSituacao

            Dim cmd As New Button()
            cmd.Name = "cmdFecha"
            cmd.Text = "Fechar"
            cmd.SetBounds(350, 145, 80, 25)
            cmd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            AddHandler cmd.Click, Sub() frm.Close()

            frm.Controls.AddRange(New Control() {txt, cmd})
            frm.CancelButton = cmd

            Dim dono As Control = Nothing
            If hwndCaller <> IntPtr.Zero Then dono = Control.FromHandle(hwndCaller)
            If TypeOf dono Is Form Then
                frm.Show(DirectCast(dono, Form))
            Else
                frm.Show()
            End If
            Return frm.Handle
        End Function

    End Module

End Namespace
