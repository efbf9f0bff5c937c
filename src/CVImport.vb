Option Strict Off
Option Explicit On

'TITLE:     CVImport
'PURPOSE:   Source database of the résumé import (f76Login opens it, f76Importacao
'           takes the connection over) and helpers on its file name.

Namespace Global

    ''' <summary>Login to the source database of the import.</summary>
    Public Structure TD_LoginImport
        Public Aberto As Boolean
        Public Cnx As ADODB.Connection
        Public DSN As String
        ' True = the database class cannot be changed on the login screen
        Public FixaTpBD As Boolean
        Public NomeBD As String
        Public PathBD As String
        ' Classe do banco de origem: 0 Access, 1 Oracle, 2 SQL Server
        Public TpBD As Short
        Public UsrID As String
        Public UsrPWD As String
    End Structure

    Module CVImport

        Public Login As TD_LoginImport
        ''' <summary>Connection to the source database, taken over from Login.Cnx.</summary>
        Public impCnx As ADODB.Connection
        ''' <summary>Database class of the source (-1 = not set).</summary>
        Public iClasseBDOrigem As Short = -1

        ''' <summary>Database file of a connection string (its DBQ= entry), "" when it has none.</summary>
        Public Function CV_fGetDBQ(ByVal pCnxString As String) As String
            For Each sParte As String In If(pCnxString, "").Split(";"c)
                Dim n As Integer = sParte.IndexOf("="c)
                If n > 0 AndAlso String.Equals(sParte.Substring(0, n).Trim(), "DBQ", StringComparison.OrdinalIgnoreCase) Then
                    Return sParte.Substring(n + 1).Trim()
                End If
            Next
            Return ""
        End Function

        ''' <summary>Splits a full file name into the name and the folder (with its final separator).</summary>
        Public Sub CV_sExtraiPathNome(ByVal pNomeCompleto As String, ByRef pNome As String, ByRef pPath As String)
            Dim s As String = If(pNomeCompleto, "")
            Dim n As Integer = s.LastIndexOfAny(New Char() {"\"c, "/"c})
            If n < 0 Then
                pNome = s
                pPath = ""
            Else
                pNome = s.Substring(n + 1)
                pPath = s.Substring(0, n + 1)
            End If
        End Sub

    End Module

End Namespace
