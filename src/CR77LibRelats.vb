Option Strict Off
Option Explicit On

'TITLE:     CR77LibRelats
'PURPOSE:   Report helpers: size and title of the report preview window.

Namespace Global

    Module CR77LibRelats

        ''' <summary>
        ''' Gives the report's preview window the title pTitulo and the area of the MDI form
        ''' (the screen's working area when there is no MDI form).
        ''' </summary>
        Public Sub CR_s77SetRPreviewDim(ByVal pRelatorio As CRRelMgr80.CRGerenciadorRelatorios, ByVal pTitulo As String)
            Dim area As Rectangle

            If pRelatorio Is Nothing Then Exit Sub
            If CR77LibView.FMDI IsNot Nothing AndAlso Not CR77LibView.FMDI.IsDisposed AndAlso CR77LibView.FMDI.Visible Then
                area = CR77LibView.FMDI.Bounds
            Else
                area = Screen.PrimaryScreen.WorkingArea
            End If
            With pRelatorio
                .WindowTitle = If(pTitulo, "")
                .WindowLeft = area.Left
                .WindowTop = area.Top
                .WindowWidth = area.Width
                .WindowHeight = area.Height
            End With
        End Sub

    End Module

End Namespace
