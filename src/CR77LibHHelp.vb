Option Strict Off
Option Explicit On

'TITLE:     CR77LibHHelp
'PURPOSE:   Opens the help file of the module.

Namespace Global

    Module CR77LibHHelp

        ''' <summary>
        ''' Opens the help file (on topic pContexto when given) in the help viewer, which tells the
        ''' user when the file does not exist; tells the user when the viewer cannot be shown.
        ''' </summary>
        Public Sub CR_s77ObtemAjuda(ByVal pArquivo As String, Optional ByVal pContexto As Integer = 0)
            Dim sArq As String = If(pArquivo, "").Trim()
            Try
                HHCtrl.HtmlHelpApi.HtmlHelp(CR77LibView.FMDI.Handle, sArq, If(pContexto > 0, HHCtrl.HtmlHelpApi.HH_HELP_CONTEXT, HHCtrl.HtmlHelpApi.HH_DISPLAY_TOPIC), pContexto)
            Catch ex As Exception
                MsgBox("Não foi possível abrir a ajuda." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Ajuda")
            End Try
        End Sub

    End Module

End Namespace
