Option Strict Off
Option Explicit On

Imports System.IO

'TITLE:     CR77LibHHelp
'PURPOSE:   Opens the help file of the module.

Namespace Global

    Module CR77LibHHelp

        ''' <summary>
        ''' Opens the help file (on topic pContexto when given); tells the user when the file
        ''' does not exist or cannot be shown.
        ''' </summary>
        Public Sub CR_s77ObtemAjuda(ByVal pArquivo As String, Optional ByVal pContexto As Integer = 0)
            Dim sArq As String = If(pArquivo, "").Trim()
            If sArq = "" OrElse Not File.Exists(sArq) Then
                MsgBox("Arquivo de ajuda não encontrado:" & vbCrLf & sArq, MsgBoxStyle.Information, "Ajuda")
                Exit Sub
            End If
            Try
                If pContexto > 0 Then
                    Help.ShowHelp(CR77LibView.FMDI, sArq, HelpNavigator.TopicId, CStr(pContexto))
                Else
                    Help.ShowHelp(CR77LibView.FMDI, sArq)
                End If
            Catch ex As Exception
                MsgBox("Não foi possível abrir a ajuda." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Ajuda")
            End Try
        End Sub

    End Module

End Namespace
