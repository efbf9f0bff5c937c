' Stand-in for the component CRSql80: translates the program's tagged SQL into SQL for the
' database class in CRLib80.CR_Conexao.Classe. Tags, written right before a value:
'   %n          integer            → n
'   #n          decimal, written with the current culture's separators ("12,5", "1.234,50")
'                                   → 12.5 / 1234.50
'   $[text]     text               → 'text' with quotes doubled ($[] → '')
'   @dd/mm/yyyy date (optionally followed by " hh:mm[:ss]") → date literal of the class
' Everything else, quoted literals included, is copied as it is, except the stray "NULL" written
' before the closing parenthesis of a join condition ("ON a=b NULL)"), which is dropped.
Imports System.Globalization
Imports System.Text

Namespace CRSql80

    Public Class CRSql
        Private mSQLGerado As String = ""
        Private mMsgErro As String = ""

        Public ReadOnly Property CR_SQLGerado As String
            Get
                Return mSQLGerado
            End Get
        End Property

        Public ReadOnly Property CR_MsgErro As String
            Get
                Return mMsgErro
            End Get
        End Property

        ' True when Sql was translated (CR_SQLGerado holds the result). False when a value is
        ' malformed: CR_MsgErro says which, and CR_SQLGerado holds the untranslated statement.
        Public Function CR_Traduz(Sql As String, Optional flag As Boolean = False) As Boolean
            Sql = If(Sql, "")
            mMsgErro = ""
            Try
                mSQLGerado = Traduz(Sql, CRLib80.CR_Conexao.Classe)
                Return True
            Catch ex As FormatException
                mMsgErro = ex.Message
                mSQLGerado = Sql
                Return False
            End Try
        End Function

        Private Shared ReadOnly Clausulas As String() = {"SELECT", "FROM", "JOIN", "ON", "WHERE", "SET", "VALUES", "GROUP", "ORDER", "HAVING"}
        Private Shared ReadOnly AntesDeNull As String() = {"IS", "NOT", "AND", "OR", "THEN", "ELSE", "WHEN", "SELECT", "DEFAULT", "ON"}

        Private Shared Function Traduz(s As String, classe As Short) As String
            Dim sb As New StringBuilder(s.Length + 16)
            Dim i As Integer = 0
            Dim clausula As String = ""   ' last clause keyword seen
            Dim palavra As String = ""    ' last word copied
            While i < s.Length
                Dim c As Char = s(i)
                If c = "'"c OrElse c = """"c OrElse c = "`"c Then
                    ' Quoted literal or identifier: copied up to its closing quote.
                    Dim j As Integer = i + 1
                    While j < s.Length
                        If s(j) = c Then
                            If j + 1 < s.Length AndAlso s(j + 1) = c Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, s.Length - 1)
                    sb.Append(s, i, j - i + 1)
                    i = j + 1
                    palavra = ""
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j As Integer = i
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c)
                        j += 1
                    End While
                    Dim w As String = s.Substring(i, j - i)
                    Dim wU As String = w.ToUpperInvariant()
                    If wU = "NULL" AndAlso NullDeJuncao(s, j, sb, clausula, palavra) Then
                        ' Drop it together with the blanks written before it.
                        While sb.Length > 0 AndAlso Char.IsWhiteSpace(sb(sb.Length - 1))
                            sb.Length -= 1
                        End While
                    Else
                        sb.Append(w)
                    End If
                    If Array.IndexOf(Clausulas, wU) >= 0 Then clausula = wU
                    palavra = wU
                    i = j
                ElseIf Char.IsDigit(c) Then
                    Dim j As Integer = i
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "."c)
                        j += 1
                    End While
                    sb.Append(s, i, j - i)
                    palavra = "0"
                    i = j
                ElseIf c = "$"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "["c Then
                    Dim fim As Integer = s.IndexOf("]"c, i + 2)
                    If fim < 0 Then Throw New FormatException("Texto sem o ']' de fechamento: " & Trecho(s, i))
                    sb.Append("'").Append(s.Substring(i + 2, fim - i - 2).Replace("'", "''")).Append("'")
                    i = fim + 1
                    palavra = "0"
                ElseIf c = "%"c Then
                    Dim v As String = LeValor(s, i + 1)
                    sb.Append(Inteiro(v, s, i))
                    i += 1 + v.Length
                    palavra = "0"
                ElseIf c = "#"c Then
                    Dim v As String = LeDecimal(s, i + 1)
                    sb.Append(Numero(v, s, i))
                    i += 1 + v.Length
                    palavra = "0"
                ElseIf c = "@"c Then
                    Dim v As String = LeValor(s, i + 1)
                    Dim n As Integer = v.Length
                    Dim hora As String = LeHora(s, i + 1 + n)
                    sb.Append(Data(v, hora, s, i, classe))
                    i += 1 + n + hora.Length
                    palavra = "0"
                Else
                    sb.Append(c)
                    If Not Char.IsWhiteSpace(c) Then palavra = c
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        ' "NULL" is the stray marker of "ON a=b NULL)": inside an ON clause, right after an operand
        ' (not after IS/NOT/AND/..., an operator, a comma or a parenthesis) and before a ")".
        Private Shared Function NullDeJuncao(s As String, fim As Integer, sb As StringBuilder, clausula As String, palavra As String) As Boolean
            If clausula <> "ON" Then Return False
            Dim j As Integer = fim
            While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                j += 1
            End While
            If j >= s.Length OrElse s(j) <> ")"c Then Return False
            If palavra = "" OrElse Array.IndexOf(AntesDeNull, palavra) >= 0 Then Return False
            If palavra.Length = 1 AndAlso Not (Char.IsLetterOrDigit(palavra(0)) OrElse palavra = "]" OrElse palavra = "'") Then Return False
            Return True
        End Function

        ' A value runs up to a comma, a closing parenthesis, a blank or the end.
        Private Shared Function LeValor(s As String, ini As Integer) As String
            Dim j As Integer = ini
            While j < s.Length AndAlso s(j) <> ","c AndAlso s(j) <> ")"c AndAlso Not Char.IsWhiteSpace(s(j))
                j += 1
            End While
            Return s.Substring(ini, j - ini)
        End Function

        ' A decimal: sign, digits, and ','/'.' only when a digit follows (the list separator ','
        ' ends it otherwise).
        Private Shared Function LeDecimal(s As String, ini As Integer) As String
            Dim j As Integer = ini
            If j < s.Length AndAlso (s(j) = "-"c OrElse s(j) = "+"c) Then j += 1
            While j < s.Length
                If Char.IsDigit(s(j)) Then
                    j += 1
                ElseIf (s(j) = ","c OrElse s(j) = "."c) AndAlso j + 1 < s.Length AndAlso Char.IsDigit(s(j + 1)) Then
                    j += 1
                Else
                    Exit While
                End If
            End While
            ' Anything else glued to the number (letters...) makes it malformed.
            Return s.Substring(ini, j - ini) & LeValor(s, j)
        End Function

        ' The time of a date converted to text: " hh:mm" or " hh:mm:ss".
        Private Shared Function LeHora(s As String, ini As Integer) As String
            If ini >= s.Length OrElse s(ini) <> " "c Then Return ""
            Dim v As String = LeValor(s, ini + 1)
            Dim t As DateTime
            If v.Contains(":") AndAlso DateTime.TryParseExact(v, {"H:mm", "H:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, t) Then
                Return " " & v
            End If
            Return ""
        End Function

        Private Shared Function Inteiro(v As String, s As String, pos As Integer) As String
            Dim n As Decimal
            If v = "" OrElse Not Decimal.TryParse(v, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, n) Then
                Throw New FormatException("Valor inteiro inválido: '" & v & "' em " & Trecho(s, pos))
            End If
            Return n.ToString(CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Numero(v As String, s As String, pos As Integer) As String
            Dim n As Decimal
            If v = "" OrElse Not Decimal.TryParse(v, NumberStyles.Number, CultureInfo.CurrentCulture, n) Then
                Throw New FormatException("Valor decimal inválido: '" & v & "' em " & Trecho(s, pos))
            End If
            Return n.ToString(CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Data(v As String, hora As String, s As String, pos As Integer, classe As Short) As String
            Dim d As DateTime
            If Not DateTime.TryParseExact(v & hora, {"d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Throw New FormatException("Data inválida: '" & v & hora & "' em " & Trecho(s, pos))
            End If
            Dim iso As String = d.ToString(If(hora = "", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture)
            Select Case classe
                Case 0 ' Access
                    Return "#" & d.ToString(If(hora = "", "MM/dd/yyyy", "MM/dd/yyyy HH:mm:ss"), CultureInfo.InvariantCulture) & "#"
                Case 1 ' Oracle
                    Return "TO_DATE('" & iso & "','" & If(hora = "", "YYYY-MM-DD", "YYYY-MM-DD HH24:MI:SS") & "')"
                Case Else
                    Return "'" & iso & "'"
            End Select
        End Function

        Private Shared Function Trecho(s As String, pos As Integer) As String
            Return """" & s.Substring(pos, Math.Min(30, s.Length - pos)) & """"
        End Function
    End Class

End Namespace
