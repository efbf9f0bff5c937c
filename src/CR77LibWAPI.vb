Option Strict Off
Option Explicit On

'TITLE:     CR77LibWAPI
'PURPOSE:   System information the module asks for: milliseconds since start
'           (GetTickCount), time of the last keyboard or mouse input of the user
'           (GetLastInputInfo, seen by the program itself) and whether a program
'           with a given title is running (CR_f76Executando).

Namespace Global

    ''' <summary>Time of the last input (dwTime, in GetTickCount milliseconds).</summary>
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    Module CR77LibWAPI

        ' Hora (GetTickCount) da ultima entrada de teclado ou mouse
        Private mUltimaEntrada As Integer
        Private mFiltro As CR77FiltroEntrada

        ''' <summary>Milliseconds since the system started (always positive).</summary>
        Public Function GetTickCount() As Integer
            Return Environment.TickCount And Integer.MaxValue
        End Function

        ''' <summary>
        ''' Fills dwTime with the time of the last keyboard or mouse input the program received.
        ''' The first call starts watching the input; until then the time of that call counts.
        ''' </summary>
        Public Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
            If mFiltro Is Nothing Then
                mUltimaEntrada = GetTickCount()
                mFiltro = New CR77FiltroEntrada
                Application.AddMessageFilter(mFiltro)
            End If
            plii.dwTime = mUltimaEntrada
            Return True
        End Function

        Friend Sub CR_sRegistraEntrada()
            mUltimaEntrada = GetTickCount()
        End Sub

        ''' <summary>True when a window of the program or a running process has this title or name.</summary>
        Public Function CR_f76Executando(ByVal pTitulo As String) As Boolean
            Dim sTitulo As String = Trim(If(pTitulo, ""))
            If sTitulo = "" Then Return False

            For Each f As Form In Application.OpenForms
                If String.Equals(f.Text, sTitulo, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            For Each p As Process In Process.GetProcesses()
                Try
                    If String.Equals(p.MainWindowTitle, sTitulo, StringComparison.OrdinalIgnoreCase) OrElse
                       String.Equals(p.ProcessName, sTitulo, StringComparison.OrdinalIgnoreCase) Then
                        Return True
                    End If
                Catch
                    ' Processo encerrado ou inacessivel durante a consulta.
                Finally
                    p.Dispose()
                End Try
            Next
            Return False
        End Function

    End Module

    ''' <summary>Watches the messages of the program and notes the time of each user input.</summary>
    Friend Class CR77FiltroEntrada
        Implements IMessageFilter

        Private Const WM_KEYDOWN As Integer = &H100
        Private Const WM_SYSKEYDOWN As Integer = &H104
        Private Const WM_NCMOUSEMOVE As Integer = &HA0
        Private Const WM_NCLBUTTONDOWN As Integer = &HA1
        Private Const WM_NCRBUTTONDOWN As Integer = &HA4
        Private Const WM_MOUSEMOVE As Integer = &H200
        Private Const WM_LBUTTONDOWN As Integer = &H201
        Private Const WM_RBUTTONDOWN As Integer = &H204
        Private Const WM_MBUTTONDOWN As Integer = &H207
        Private Const WM_MOUSEWHEEL As Integer = &H20A
        Private Const WM_XBUTTONDOWN As Integer = &H20B

        Private mUltimaPosicao As Point = Cursor.Position

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case WM_KEYDOWN, WM_SYSKEYDOWN, WM_NCLBUTTONDOWN, WM_NCRBUTTONDOWN, WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN, WM_MOUSEWHEEL, WM_XBUTTONDOWN
                    CR77LibWAPI.CR_sRegistraEntrada()
                Case WM_MOUSEMOVE, WM_NCMOUSEMOVE
                    ' Only a real movement counts (the system also sends these without one).
                    Dim pos As Point = Cursor.Position
                    If pos <> mUltimaPosicao Then
                        mUltimaPosicao = pos
                        CR77LibWAPI.CR_sRegistraEntrada()
                    End If
            End Select
            Return False
        End Function
    End Class

End Namespace
