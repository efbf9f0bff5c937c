' Stand-in for the VB6 migration runtime VBLibrary: the VB6 functions the migrated code calls
' (VB6Methods, VB6SpecialMethods, VB6VariantMethods, VB6ArrayMethods, VB6FixedString).
' Text is read and written under the Brazilian rules the program was written for (pt-BR:
' dates dd/mm/yyyy, decimal comma, dot between thousands), whatever the machine's culture is.

Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text

Namespace VBLibrary

    Public Module VB6Methods

        Friend ReadOnly Culture6 As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")

        ' Unload Form: QueryUnload and Unload (which may cancel), then the form is closed.
        Public Sub Unload6(ByVal Form As Object)
            If TypeOf Form Is VB6Form Then
                DirectCast(Form, VB6Form).UnloadByCode()
            ElseIf TypeOf Form Is Form Then
                DirectCast(Form, Form).Close()
            End If
        End Sub

        ' MsgBox: Buttons is a MsgBoxStyle sum (buttons + icon + default button); the answer is a
        ' MsgBoxResult (OK 1, Cancel 2, Abort 3, Retry 4, Ignore 5, Yes 6, No 7).
        Public Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly,
                                Optional ByVal Title As Object = Nothing) As MsgBoxResult
            ' Only the button, icon and default-button bits of Buttons are read. Other MsgBoxStyle
            ' bits are dropped, unlike VB6 MsgBox, which honours them: system-modal,
            ' MsgBoxSetForeground, right-aligned and right-to-left text.
            Dim style As Integer = CInt(Buttons)
            Dim btn As MessageBoxButtons
            Select Case style And &H7
                Case 1 : btn = MessageBoxButtons.OKCancel
                Case 2 : btn = MessageBoxButtons.AbortRetryIgnore
                Case 3 : btn = MessageBoxButtons.YesNoCancel
                Case 4 : btn = MessageBoxButtons.YesNo
                Case 5 : btn = MessageBoxButtons.RetryCancel
                Case Else : btn = MessageBoxButtons.OK
            End Select
            Dim icon As MessageBoxIcon
            Select Case style And &H70
                Case 16 : icon = MessageBoxIcon.Error
                Case 32 : icon = MessageBoxIcon.Question
                Case 48 : icon = MessageBoxIcon.Warning
                Case 64 : icon = MessageBoxIcon.Information
                Case Else : icon = MessageBoxIcon.None
            End Select
            Dim def As MessageBoxDefaultButton
            Select Case style And &H300
                Case &H100 : def = MessageBoxDefaultButton.Button2
                Case &H200 : def = MessageBoxDefaultButton.Button3
                Case Else : def = MessageBoxDefaultButton.Button1
            End Select
            Dim caption As String = If(Title Is Nothing OrElse TypeOf Title Is DBNull, "", CStr(Title))
            If caption = "" Then caption = AppTitle()
            Dim text As String = If(Prompt Is Nothing OrElse TypeOf Prompt Is DBNull, "", CStr(Prompt))
            Dim owner As Form = Form.ActiveForm
            Dim r As DialogResult
            If owner IsNot Nothing AndAlso Not owner.IsDisposed AndAlso owner.Visible Then
                r = MessageBox.Show(owner, text, caption, btn, icon, def)
            Else
                r = MessageBox.Show(text, caption, btn, icon, def)
            End If
            ' DialogResult and MsgBoxResult share their numbers.
            Return CType(CInt(r), MsgBoxResult)
        End Function

        Private Function AppTitle() As String
            Dim a As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
            If a Is Nothing Then Return ""
            Return a.GetName().Name
        End Function

        ' DoEvents: handles the waiting window messages; gives the number of open forms.
        Public Function DoEvents6() As Integer
            Application.DoEvents()
            Return Application.OpenForms.Count
        End Function

        ' Len: characters of a text; bytes of a structure (as given to Windows calls).
        Public Function Len6(ByVal Expression As Object) As Integer
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return 0
            If TypeOf Expression Is String Then Return DirectCast(Expression, String).Length
            Dim t As Type = Expression.GetType()
            If t.IsValueType AndAlso Not t.IsPrimitive AndAlso Not t.IsEnum AndAlso
               t IsNot GetType(Decimal) AndAlso t IsNot GetType(Date) Then
                Return Marshal.SizeOf(Expression)
            End If
            Return CStr(Expression).Length
        End Function

        ' String(Number, Character): Character is a text (its first character is used) or a code.
        Public Function String6(ByVal Number As Integer, ByVal Character As Object) As String
            Dim ch As Char
            If TypeOf Character Is String Then
                Dim s As String = DirectCast(Character, String)
                If s.Length = 0 Then Err.Raise(5, "String6", "Invalid procedure call or argument")
                ch = s(0)
            ElseIf TypeOf Character Is Char Then
                ch = DirectCast(Character, Char)
            Else
                ch = ChrW(CInt(Character) And &HFFFF)
            End If
            ' A negative Number throws ArgumentOutOfRangeException from the String constructor
            ' here, where VB6 String raises error 5.
            Return New String(ch, Number)
        End Function

        Public Function IsNumeric6(ByVal Expression As Object) As Boolean
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return False
            If TypeOf Expression Is Boolean OrElse IsNumberType(Expression) Then Return True
            If TypeOf Expression Is Date Then Return False
            Dim s As String = CStr(Expression).Trim()
            If s = "" Then Return False
            Dim n As Long
            If s.StartsWith("&H", StringComparison.OrdinalIgnoreCase) Then
                Return Long.TryParse(s.Substring(2), NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture, n)
            End If
            Dim d As Double
            Return Double.TryParse(s, NumberStyles.Any, Culture6, d)
        End Function

        ' IsDate: a Date, or a text that reads as a date/time (day first: dd/mm/yyyy).
        Public Function IsDate6(ByVal Expression As Object) As Boolean
            Dim d As Date
            Return TryDate(Expression, d)
        End Function

        ' Format(Expression, Style): VB6 date styles (d dd ddd dddd m mm mmm mmmm yy yyyy h hh
        ' n nn s ss AM/PM, "/" and ":") and number styles ("0", "#", ",", "." and literals) under
        ' pt-BR. A text that is neither a number nor a date comes back as it is.
        Public Function Format6(ByVal Expression As Object, Optional ByVal Style As String = "",
                                Optional ByVal DayOfWeek As Integer = 1, Optional ByVal WeekOfYear As Integer = 1) As String
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return ""
            If String.IsNullOrEmpty(Style) Then
                If TypeOf Expression Is Date Then Return DateText(CDate(Expression))
                If IsNumberType(Expression) Then Return Convert.ToString(Expression, Culture6)
                Return CStr(Expression)
            End If
            If IsDateStyle(Style) Then
                Dim d As Date
                If TryDate(Expression, d) Then Return FormatDate(d, Style)
                Dim n As Double
                If TryNumber(Expression, n) AndAlso n > -657435 AndAlso n < 2958466 Then Return FormatDate(Date.FromOADate(n), Style)
                Return CStr(Expression)
            End If
            If TypeOf Expression Is Date Then Return CDate(Expression).ToOADate().ToString(Style, Culture6)
            Dim num As Decimal
            If TypeOf Expression Is Double OrElse TypeOf Expression Is Single Then
                Dim dbl As Double = Convert.ToDouble(Expression)
                If Math.Abs(dbl) > 7.9E+27 OrElse Double.IsNaN(dbl) Then Return dbl.ToString(Style, Culture6)
                num = CDec(dbl)
            ElseIf IsNumberType(Expression) OrElse TypeOf Expression Is Boolean Then
                num = Convert.ToDecimal(If(TypeOf Expression Is Boolean, If(CBool(Expression), -1, 0), Expression))
            Else
                Dim s As String = CStr(Expression).Trim()
                If Not Decimal.TryParse(s, NumberStyles.Any, Culture6, num) Then
                    Dim d As Date
                    If TryDate(s, d) Then Return d.ToOADate().ToString(Style, Culture6)
                    Return CStr(Expression)
                End If
            End If
            Return num.ToString(Style, Culture6)
        End Function

        Private Function IsNumberType(ByVal v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
                Case Else
                    Return False
            End Select
        End Function

        Private Function TryNumber(ByVal v As Object, ByRef n As Double) As Boolean
            If IsNumberType(v) Then
                n = Convert.ToDouble(v)
                Return True
            End If
            If TypeOf v Is String Then Return Double.TryParse(DirectCast(v, String).Trim(), NumberStyles.Any, Culture6, n)
            Return False
        End Function

        Friend Function TryDate(ByVal v As Object, ByRef d As Date) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Date Then
                d = CDate(v)
                Return True
            End If
            If Not (TypeOf v Is String OrElse TypeOf v Is Char) Then Return False
            Dim s As String = CStr(v).Trim()
            If s = "" Then Return False
            Return Date.TryParse(s, Culture6, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d)
        End Function

        Private Function DateText(ByVal d As Date) As String
            If d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("dd/MM/yyyy", Culture6)
            If d.Date = Date.MinValue OrElse d.Date = New Date(1899, 12, 30) Then Return d.ToString("HH:mm:ss", Culture6)
            Return d.ToString("dd/MM/yyyy HH:mm:ss", Culture6)
        End Function

        Private Function IsDateStyle(ByVal style As String) As Boolean
            Dim inQuote As Boolean = False
            Dim hasDate As Boolean = False
            For i As Integer = 0 To style.Length - 1
                Dim c As Char = style(i)
                If c = """"c Then
                    inQuote = Not inQuote
                ElseIf Not inQuote Then
                    If c = "\"c Then
                        i += 1
                    ElseIf c = "0"c OrElse c = "#"c Then
                        Return False
                    ElseIf "dmyhnsw".IndexOf(Char.ToLowerInvariant(c)) >= 0 Then
                        hasDate = True
                    End If
                End If
            Next
            Return hasDate
        End Function

        Private Function FormatDate(ByVal d As Date, ByVal style As String) As String
            Dim dtf As DateTimeFormatInfo = Culture6.DateTimeFormat
            Dim ampm As Boolean = style.IndexOf("AM/PM", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                                  style.IndexOf("A/P", StringComparison.OrdinalIgnoreCase) >= 0
            Dim sb As New StringBuilder()
            Dim lastWasHour As Boolean = False
            Dim i As Integer = 0
            While i < style.Length
                Dim c As Char = style(i)
                Dim lc As Char = Char.ToLowerInvariant(c)
                If c = """"c Then
                    Dim j As Integer = style.IndexOf(""""c, i + 1)
                    If j < 0 Then j = style.Length
                    sb.Append(style, i + 1, j - i - 1)
                    i = j + 1
                ElseIf c = "\"c AndAlso i + 1 < style.Length Then
                    sb.Append(style(i + 1))
                    i += 2
                ElseIf String.Compare(style, i, "AM/PM", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then
                    Dim t As String = If(d.Hour < 12, "AM", "PM")
                    sb.Append(If(Char.IsLower(c), t.ToLowerInvariant(), t))
                    i += 5
                ElseIf String.Compare(style, i, "A/P", 0, 3, StringComparison.OrdinalIgnoreCase) = 0 Then
                    Dim t As String = If(d.Hour < 12, "A", "P")
                    sb.Append(If(Char.IsLower(c), t.ToLowerInvariant(), t))
                    i += 3
                ElseIf "dmyhnsw".IndexOf(lc) >= 0 Then
                    Dim j As Integer = i
                    While j < style.Length AndAlso Char.ToLowerInvariant(style(j)) = lc
                        j += 1
                    End While
                    Dim n As Integer = j - i
                    Select Case lc
                        Case "d"c
                            Select Case n
                                Case 1 : sb.Append(d.Day)
                                Case 2 : sb.Append(d.Day.ToString("00"))
                                Case 3 : sb.Append(dtf.GetAbbreviatedDayName(d.DayOfWeek))
                                Case 4 : sb.Append(dtf.GetDayName(d.DayOfWeek))
                                Case 5 : sb.Append(d.ToString("dd/MM/yyyy", Culture6))
                                Case Else : sb.Append(d.ToString(dtf.LongDatePattern, Culture6))
                            End Select
                        Case "m"c
                            If n <= 2 AndAlso (lastWasHour OrElse NextIsSecond(style, j)) Then
                                sb.Append(If(n = 1, d.Minute.ToString(), d.Minute.ToString("00")))
                            Else
                                Select Case n
                                    Case 1 : sb.Append(d.Month)
                                    Case 2 : sb.Append(d.Month.ToString("00"))
                                    Case 3 : sb.Append(dtf.GetAbbreviatedMonthName(d.Month))
                                    Case Else : sb.Append(dtf.GetMonthName(d.Month))
                                End Select
                            End If
                        Case "y"c
                            Select Case n
                                Case 1 : sb.Append(d.DayOfYear)
                                Case 2 : sb.Append((d.Year Mod 100).ToString("00"))
                                Case Else : sb.Append(d.Year.ToString("0000"))
                            End Select
                        Case "h"c
                            Dim h As Integer = d.Hour
                            If ampm Then
                                h = h Mod 12
                                If h = 0 Then h = 12
                            End If
                            sb.Append(If(n = 1, h.ToString(), h.ToString("00")))
                        Case "n"c
                            sb.Append(If(n = 1, d.Minute.ToString(), d.Minute.ToString("00")))
                        Case "s"c
                            sb.Append(If(n = 1, d.Second.ToString(), d.Second.ToString("00")))
                        ' Format6 ignores its DayOfWeek and WeekOfYear arguments. "w" always
                        ' counts from Sunday as 1, and "ww" always starts week 1 on January 1 with
                        ' weeks beginning on Sunday. VB6 Format instead shifts both by its
                        ' FirstDayOfWeek and FirstWeekOfYear arguments.
                        Case "w"c
                            If n = 1 Then
                                sb.Append(CInt(d.DayOfWeek) + 1)
                            Else
                                sb.Append(dtf.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, System.DayOfWeek.Sunday))
                            End If
                    End Select
                    lastWasHour = (lc = "h"c)
                    i = j
                ElseIf c = "/"c Then
                    sb.Append(dtf.DateSeparator)
                    i += 1
                ElseIf c = ":"c Then
                    sb.Append(dtf.TimeSeparator)
                    i += 1
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        ' True when the next date letter after position j is "s" (so "mm:ss" means minutes).
        Private Function NextIsSecond(ByVal style As String, ByVal j As Integer) As Boolean
            While j < style.Length
                Dim c As Char = Char.ToLowerInvariant(style(j))
                If Char.IsLetter(c) Then Return c = "s"c
                j += 1
            End While
            Return False
        End Function
    End Module

    Public NotInheritable Class VB6SpecialMethods
        Private Sub New()
        End Sub

        ' Passes a copy, so a property given to a ByRef parameter is not written back.
        Public Shared Function ByVal6(Of T)(ByVal Value As T) As T
            Return Value
        End Function
    End Class

    Public NotInheritable Class VB6VariantMethods
        Private Sub New()
        End Sub

        Public Shared Function Chr6(ByVal CharCode As Integer) As String
            ' Any code is masked into 0–65535, so 65601 gives "A" and -1 gives ChrW(65535). VB6
            ' Chr raises error 5 for codes outside its range.
            Return ChrW(CharCode And &HFFFF).ToString()
        End Function

        Public Shared Function Left6(ByVal Str As Object, ByVal Length As Integer) As String
            If Str Is Nothing OrElse TypeOf Str Is DBNull Then Return ""
            Return Strings.Left(CStr(Str), Length)
        End Function
    End Class

    Public NotInheritable Class VB6ArrayMethods
        Private Sub New()
        End Sub

        ' Erase of a dynamic array: the array is released.
        Public Shared Sub Erase6(Of T)(ByRef Arr As T())
            Arr = Nothing
        End Sub
    End Class

    ' Imported by the program; it holds no member the program calls.
    Public Module vb6ExtensionMethods
    End Module

    ' A fixed-length string: shorter text is padded with spaces, longer text is cut.
    Public Class VB6FixedString
        Private ReadOnly mLength As Integer
        Private mValue As String

        Public Sub New(ByVal Length As Integer)
            mLength = Length
            mValue = New String(" "c, Length)
        End Sub

        Public Property Value As String
            Get
                Return mValue
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                mValue = If(v.Length >= mLength, v.Substring(0, mLength), v.PadRight(mLength))
            End Set
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return mLength
            End Get
        End Property

        Public Function Clone() As VB6FixedString
            Dim c As New VB6FixedString(mLength)
            c.mValue = mValue
            Return c
        End Function

        Public Overrides Function ToString() As String
            Return mValue
        End Function
    End Class

End Namespace
