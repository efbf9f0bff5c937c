' Stand-in for the VB6 migration runtime's VisualBasic6_Support namespace: the VB6 App, Screen and
' Forms objects (App6, Screen6, Forms6).

Imports System.Diagnostics
Imports System.IO

Namespace VisualBasic6_Support

    Public NotInheritable Class App6
        Private Sub New()
        End Sub

        ' The help file of the program (set by the program, read by its help calls).
        Public Shared Property HelpFile As String = ""

        ' True when another process of this same program is already running.
        Public Shared ReadOnly Property PrevInstance As Boolean
            Get
                Dim entry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
                If entry Is Nothing Then Return False
                Dim exeName As String = Path.GetFileName(entry.Location)
                Dim current As Process = Process.GetCurrentProcess()
                For Each p As Process In Process.GetProcessesByName(current.ProcessName)
                    If p.Id = current.Id Then Continue For
                    ' Under Mono every program runs as "mono": the program file is on the command line.
                    Dim cmdline As String = "/proc/" & p.Id & "/cmdline"
                    If File.Exists(cmdline) Then
                        Try
                            For Each arg As String In File.ReadAllText(cmdline).Split(ChrW(0))
                                If arg <> "" AndAlso String.Equals(Path.GetFileName(arg), exeName, StringComparison.OrdinalIgnoreCase) Then Return True
                            Next
                        Catch ex As IOException
                            ' The process ended meanwhile.
                        End Try
                    Else
                        Return True
                    End If
                Next
                Return False
            End Get
        End Property
    End Class

    ' The screen, in twips (15 per pixel).
    Public NotInheritable Class Screen6
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Width As Single
            Get
                Return Screen.PrimaryScreen.Bounds.Width * VBLibrary.VB6Form.TwipsPerPixel
            End Get
        End Property

        Public Shared ReadOnly Property Height As Single
            Get
                Return Screen.PrimaryScreen.Bounds.Height * VBLibrary.VB6Form.TwipsPerPixel
            End Get
        End Property
    End Class

    Public Module Support6
        ' The open forms of the program (VB6 Forms collection), the MDI form included.
        Public ReadOnly Property Forms6 As List(Of VBLibrary.VB6Form)
            Get
                Dim list As New List(Of VBLibrary.VB6Form)
                For Each f As Form In Application.OpenForms
                    Dim v As VBLibrary.VB6Form = TryCast(f, VBLibrary.VB6Form)
                    If v IsNot Nothing AndAlso Not v.IsDisposed Then list.Add(v)
                Next
                Return list
            End Get
        End Property
    End Module

End Namespace
