Option Strict Off
Option Explicit On

'TITLE:     CR77LibConfig
'PURPOSE:   Objects of configuration shared by the forms of the module.

Namespace Global

    Module CR77LibConfig

        ''' <summary>Open/save dialog shared by the module (f77ImportacaoTXT).</summary>
        Public oCmdDialog As New VBLibrary.VB6CommonDialog

    End Module

End Namespace
