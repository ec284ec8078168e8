' Stand-in for the VB6 migration run-time library: the VB6 run-time functions (Format, MsgBox, DoEvents, IsNumeric,
' IsDate, Len, String, Load, Unload, UBound, Erase, DateAdd, Left, OLE colours) and the import-only modules.

Imports System.Drawing
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace VBLibrary

    Public Module VB6Methods

        ''' <summary>
        ''' VB6 Format with the program's formats: numeric ("#,##0.00", "0#", "###0/0#", "fixed"...) and dates
        ''' ("dd/mm/yyyy"), in the current culture (the program runs in pt-BR: decimal comma, thousands point).
        ''' </summary>
        Public Function Format6(expression As Object, Optional style As String = "", Optional dayOfWeek As Integer = 0, Optional weekOfYear As Integer = 0) As String
            If expression Is Nothing OrElse TypeOf expression Is DBNull Then Return ""
            If String.IsNullOrEmpty(style) Then Return CStr(expression)
            If style.Contains("@"c) Then Return FormatCharacters(CStr(expression), style)
            Dim culture = CultureInfo.CurrentCulture

            If TypeOf expression Is Date OrElse (TypeOf expression Is String AndAlso LooksLikeDateFormat(style) AndAlso Information.IsDate(expression)) Then
                Return CDate(expression).ToString(DateFormat(style), culture)
            End If

            Dim number As Decimal
            If TypeOf expression Is String Then
                If Not Information.IsNumeric(expression) Then Return CStr(expression)
            End If
            Select Case style.ToLowerInvariant()
                Case "fixed" : style = "0.00"
                Case "standard" : style = "#,##0.00"
            End Select
            Try
                number = CDec(expression)
            Catch ex As OverflowException
                Return CDbl(expression).ToString(style, culture)
            End Try
            Return number.ToString(style, culture)
        End Function

        ''' <summary>
        ''' VB6 Format with @ placeholders: the characters fill them from the right (a space where none is
        ''' left, characters beyond them in front); \ shows the next character as it is.
        ''' </summary>
        Private Function FormatCharacters(text As String, style As String) As String
            ' The style in order: Nothing for a placeholder, else the literal.
            Dim parts As New List(Of String)
            Dim i As Integer = 0
            Do While i < style.Length
                If style(i) = "\"c AndAlso i + 1 < style.Length Then
                    i += 1
                    parts.Add(style(i))
                Else
                    parts.Add(If(style(i) = "@"c, Nothing, style(i).ToString()))
                End If
                i += 1
            Loop
            Dim result As String = ""
            Dim pos As Integer = text.Length
            For k As Integer = parts.Count - 1 To 0 Step -1
                If parts(k) IsNot Nothing Then
                    result = parts(k) & result
                ElseIf pos > 0 Then
                    pos -= 1
                    result = text(pos) & result
                Else
                    result = " " & result
                End If
            Next
            Return text.Substring(0, pos) & result
        End Function

        Private Function LooksLikeDateFormat(style As String) As Boolean
            Dim s = style.ToLowerInvariant()
            Return s.Contains("dd") OrElse s.Contains("yy")
        End Function

        ''' <summary>VB6 date format → .NET: m/mm is the month (minutes are n/nn), "/" the culture's date separator.</summary>
        Private Function DateFormat(style As String) As String
            Dim sb As New System.Text.StringBuilder()
            For Each ch In style
                Select Case ch
                    Case "m"c : sb.Append("M"c)
                    Case "n"c : sb.Append("m"c)
                    Case "h"c : sb.Append("H"c)
                    Case Else : sb.Append(ch)
                End Select
            Next
            Return sb.ToString()
        End Function

        ''' <summary>VB6 MsgBox; goes through VB6Dialogs.Ask (which tests may answer).</summary>
        Public Function MsgBox6(prompt As Object, Optional buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional title As Object = Nothing) As MsgBoxResult
            Dim t As String = If(title Is Nothing, VisualBasic6_Support.App6.Title, CStr(title))
            Return VB6Dialogs.Ask(CStr(prompt), buttons, t)
        End Function

        Public Sub DoEvents6()
            Application.DoEvents()
        End Sub

        ''' <summary>True when the value reads as a number in the current culture.</summary>
        Public Function IsNumeric6(expression As Object) As Boolean
            Return Information.IsNumeric(expression)
        End Function

        ''' <summary>True when the value is a date or reads as one in the current culture (pt-BR: dd/mm/yyyy).</summary>
        Public Function IsDate6(expression As Object) As Boolean
            If TypeOf expression Is Date Then Return True
            If TypeOf expression IsNot String Then Return False
            Dim d As Date
            Return Date.TryParse(CStr(expression), CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        ''' <summary>The length of a string, or the size in bytes of a structure (as the Windows API expects it).</summary>
        Public Function Len6(expression As Object) As Integer
            If expression Is Nothing OrElse TypeOf expression Is DBNull Then Return 0
            If TypeOf expression Is String Then Return CStr(expression).Length
            Dim t = expression.GetType()
            If t.IsValueType AndAlso Not t.IsPrimitive AndAlso Not t.IsEnum AndAlso t IsNot GetType(Decimal) AndAlso t IsNot GetType(Date) Then
                Return Marshal.SizeOf(expression)
            End If
            Return CStr(expression).Length
        End Function

        ''' <summary>A string of count times the character (the first character of a string, or a character code).</summary>
        Public Function String6(count As Integer, character As Object) As String
            If count <= 0 Then Return ""
            Dim c As Char
            If TypeOf character Is String Then
                c = CStr(character)(0)
            Else
                c = ChrW(CInt(character))
            End If
            Return New String(c, count)
        End Function

        ''' <summary>VB6 Load: raises the form's Load event without showing it.</summary>
        Public Sub Load6(form As Object)
            Dim f6 = TryCast(form, VB6Form)
            If f6 IsNot Nothing Then f6.LoadForm()
        End Sub

        ''' <summary>VB6 Unload: QueryUnload, Unload, then close and dispose the form, unless a handler cancels.</summary>
        Public Sub Unload6(form As Object)
            Dim f6 = TryCast(form, VB6Form)
            If f6 IsNot Nothing Then
                f6.UnloadForm()
                Return
            End If
            Dim f = TryCast(form, Form)
            If f Is Nothing OrElse f.IsDisposed Then Return
            Dim wasModal As Boolean = f.Modal
            f.Close()
            If Not wasModal AndAlso Not f.IsDisposed AndAlso Not f.Visible Then f.Dispose()
        End Sub

    End Module

    Public Module VB6ArrayMethods

        ''' <summary>The upper bound of the dimension (1-based); an array never dimensioned gives error 9.</summary>
        Public Function UBound6(array As Array, Optional dimension As Integer = 1) As Integer
            If array Is Nothing Then Throw New IndexOutOfRangeException("Subscript out of range")
            Return array.GetUpperBound(dimension - 1)
        End Function

        ''' <summary>VB6 Erase of dynamic arrays: the arrays are released.</summary>
        Public Sub Erase6(Of T)(ByRef array As T(), ParamArray others As Object())
            array = Nothing
        End Sub

    End Module

    Public Module VB6SpecialMethods

        ''' <summary>Passes a copy of the value (VB6 ByVal at the call).</summary>
        Public Function ByVal6(Of T)(value As T) As T
            Return value
        End Function

    End Module

    Public Module VB6VariantMethods

        Public Function DateAdd6(interval As String, number As Double, [date] As Object) As Object
            Return DateAndTime.DateAdd(interval, number, CDate([date]))
        End Function

        ''' <summary>Left of a string; Null stays Null.</summary>
        Public Function Left6(value As Object, length As Integer) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return value
            Return Strings.Left(CStr(value), length)
        End Function

    End Module

    Public Module VB6Support

        ''' <summary>An OLE colour (&amp;HBBGGRR, 255 is red) as a Color.</summary>
        Public Function FromOleColor6(oleColor As Integer) As Color
            Return ColorTranslator.FromOle(oleColor)
        End Function

    End Module

    ''' <summary>Only imported by the program; holds nothing it uses.</summary>
    Public Module VB6Constants
    End Module

    ''' <summary>Only imported by the program; holds nothing it uses.</summary>
    Public Module BasicConversions
    End Module

End Namespace

Namespace VBLibrary.VB6

    ''' <summary>Only imported by the program; holds nothing it uses.</summary>
    Public Module ControlArrayExtender
    End Module

End Namespace
