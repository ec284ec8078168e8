' Stand-in for the maker's SQL dialect translator (CR77Lib oSQL): turns the value markers of the program's SQL into MariaDB SQL.
Imports System.Text

Namespace Global.CR77Lib

    Public Module CR77LibTraduz
        Public oSQL As New CRTradutorSQL
    End Module

    ''' <summary>
    ''' Markers: $[text] text, %n and &amp;n integer (empty gives NULL), #n decimal (comma or point),
    ''' @dd/mm/yyyy[ hh:mm:ss] or @yyyy-mm-dd date, IN LIST (...) value list, "col NULL" inside
    ''' LEFT JOIN ... ON outer-join mark (dropped). Quoted text, ? and everything else are copied.
    ''' </summary>
    Public Class CRTradutorSQL
        Private mSQLGerado As String = ""
        Private mMsgErro As String = ""

        ''' <summary>The translated SQL; after a failure, the text as far as the translation got.</summary>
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

        ''' <summary>Translates sql into CR_SQLGerado; False with CR_MsgErro on a malformed marker. The callers report errors themselves, so flag is not used.</summary>
        Public Function CR_Traduz(sql As String, Optional flag As Boolean = False) As Boolean
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            Dim n As Integer
            Dim c As Char
            Dim palavraAnt As String = ""
            Dim antEhPalavra As Boolean = False
            Dim emOn As Boolean = False
            mMsgErro = ""
            If sql Is Nothing Then sql = ""
            n = sql.Length
            Do While i < n
                c = sql(i)
                If c = "'"c OrElse c = """"c OrElse c = "`"c Then
                    ' Quoted text is copied as it is (a doubled quote closes and reopens).
                    Dim j As Integer = sql.IndexOf(c, i + 1)
                    If j < 0 Then Return Falha(sb, "Aspas sem fechamento na posição " & (i + 1) & ".")
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                    antEhPalavra = False
                ElseIf c = "$"c AndAlso i + 1 < n AndAlso sql(i + 1) = "["c Then
                    ' The value ends at the first ] followed by , ) a space or the end.
                    Dim j As Integer = i + 2
                    Do While j < n
                        If sql(j) = "]"c AndAlso (j + 1 = n OrElse sql(j + 1) = ","c OrElse sql(j + 1) = ")"c OrElse Char.IsWhiteSpace(sql(j + 1))) Then Exit Do
                        j += 1
                    Loop
                    If j >= n Then Return Falha(sb, "Marcador $[ sem fechamento na posição " & (i + 1) & ".")
                    sb.Append("'").Append(sql.Substring(i + 2, j - i - 2).Replace("'", "''")).Append("'")
                    i = j + 1
                    antEhPalavra = False
                ElseIf c = "%"c OrElse c = "&"c Then
                    Dim j As Integer = i + 1
                    If j < n AndAlso (sql(j) = "-"c OrElse sql(j) = "+"c) Then j += 1
                    Dim k As Integer = j
                    Do While k < n AndAlso Char.IsDigit(sql(k))
                        k += 1
                    Loop
                    If k > j Then
                        If sql(i + 1) = "-"c Then sb.Append("-")
                        sb.Append(sql, j, k - j)
                    ElseIf j = i + 1 AndAlso (j = n OrElse sql(j) = ","c OrElse sql(j) = ")"c OrElse Char.IsWhiteSpace(sql(j))) Then
                        ' An empty value (the source field was NULL).
                        sb.Append("NULL")
                    Else
                        Return Falha(sb, "Valor inteiro inválido após " & c & " na posição " & (i + 1) & ".")
                    End If
                    i = k
                    antEhPalavra = False
                ElseIf c = "#"c Then
                    Dim j As Integer = i + 1
                    Dim neg As Boolean = False
                    If j < n AndAlso (sql(j) = "-"c OrElse sql(j) = "+"c) Then
                        neg = (sql(j) = "-"c)
                        j += 1
                    End If
                    Dim k As Integer = Digitos(sql, j)
                    If k = j Then Return Falha(sb, "Valor decimal inválido após # na posição " & (i + 1) & ".")
                    If neg Then sb.Append("-")
                    sb.Append(sql, j, k - j)
                    ' A single decimal separator (comma under pt-BR, or point) followed by a digit.
                    If k + 1 < n AndAlso (sql(k) = ","c OrElse sql(k) = "."c) AndAlso Char.IsDigit(sql(k + 1)) Then
                        j = k + 1
                        k = Digitos(sql, j)
                        sb.Append(".").Append(sql, j, k - j)
                    End If
                    ' Exponent, as CStr gives for small or large values (1E-05).
                    If k < n AndAlso (sql(k) = "E"c OrElse sql(k) = "e"c) Then
                        j = k + 1
                        If j < n AndAlso (sql(j) = "-"c OrElse sql(j) = "+"c) Then j += 1
                        Dim m As Integer = Digitos(sql, j)
                        If m > j Then
                            sb.Append(sql, k, m - k)
                            k = m
                        End If
                    End If
                    i = k
                    antEhPalavra = False
                ElseIf c = "@"c Then
                    Dim data As String = Nothing
                    Dim k As Integer = LeData(sql, i + 1, data)
                    If k < 0 Then Return Falha(sb, "Data inválida após @ na posição " & (i + 1) & ".")
                    sb.Append(data)
                    i = k
                    antEhPalavra = False
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim k As Integer = i
                    Do While k < n AndAlso (Char.IsLetterOrDigit(sql(k)) OrElse sql(k) = "_"c)
                        k += 1
                    Loop
                    Dim palavra As String = sql.Substring(i, k - i)
                    Dim maiusc As String = palavra.ToUpperInvariant()
                    If maiusc = "LIST" AndAlso antEhPalavra AndAlso palavraAnt = "IN" AndAlso ProximoNaoBranco(sql, k) = "("c Then
                        ' IN LIST (...) is a plain IN (...).
                        TiraBrancosFinais(sb)
                    ElseIf maiusc = "NULL" AndAlso emOn AndAlso antEhPalavra AndAlso Array.IndexOf(New String() {"IS", "NOT", "AND", "OR", "ON", "IN"}, palavraAnt) < 0 Then
                        ' "col NULL" inside LEFT JOIN ... ON marks the outer side; ANSI joins need nothing.
                        TiraBrancosFinais(sb)
                    Else
                        sb.Append(palavra)
                    End If
                    Select Case maiusc
                        Case "ON"
                            emOn = True
                        Case "WHERE", "JOIN", "GROUP", "ORDER", "HAVING", "SELECT", "FROM", "SET", "VALUES"
                            emOn = False
                    End Select
                    palavraAnt = maiusc
                    antEhPalavra = True
                    i = k
                Else
                    sb.Append(c)
                    If Not Char.IsWhiteSpace(c) Then antEhPalavra = False
                    i += 1
                End If
            Loop
            mSQLGerado = sb.ToString()
            Return True
        End Function

        Private Function Falha(sb As StringBuilder, msg As String) As Boolean
            mSQLGerado = sb.ToString()
            mMsgErro = msg
            Return False
        End Function

        Private Shared Function Digitos(s As String, p As Integer) As Integer
            Do While p < s.Length AndAlso Char.IsDigit(s(p))
                p += 1
            Loop
            Return p
        End Function

        Private Shared Function ProximoNaoBranco(s As String, p As Integer) As Char
            Do While p < s.Length AndAlso Char.IsWhiteSpace(s(p))
                p += 1
            Loop
            If p < s.Length Then Return s(p)
            Return Nothing
        End Function

        Private Shared Sub TiraBrancosFinais(sb As StringBuilder)
            Do While sb.Length > 0 AndAlso Char.IsWhiteSpace(sb(sb.Length - 1))
                sb.Length -= 1
            Loop
        End Sub

        ' Reads a number of minDig..maxDig digits at p; returns the position after it or -1.
        Private Shared Function Numero(s As String, p As Integer, minDig As Integer, maxDig As Integer, ByRef valor As Integer) As Integer
            Dim k As Integer = Digitos(s, p)
            If k - p < minDig OrElse k - p > maxDig Then Return -1
            valor = Integer.Parse(s.Substring(p, k - p), Globalization.CultureInfo.InvariantCulture)
            Return k
        End Function

        ' Reads dd/mm/yyyy or yyyy-mm-dd, with an optional " hh:mm[:ss]", at p. Gives the quoted
        ' ISO literal in data and returns the position after the date, or -1 when it is malformed.
        Private Shared Function LeData(s As String, p As Integer, ByRef data As String) As Integer
            Dim dia, mes, ano, hora, minuto, segundo As Integer
            Dim k As Integer
            Dim temHora As Boolean = False
            k = Numero(s, p, 1, 4, ano)
            If k < 0 Then Return -1
            If k - p = 4 Then
                If k >= s.Length OrElse s(k) <> "-"c Then Return -1
                k = Numero(s, k + 1, 1, 2, mes)
                If k < 0 OrElse k >= s.Length OrElse s(k) <> "-"c Then Return -1
                k = Numero(s, k + 1, 1, 2, dia)
            ElseIf k - p <= 2 Then
                dia = ano
                If k >= s.Length OrElse s(k) <> "/"c Then Return -1
                k = Numero(s, k + 1, 1, 2, mes)
                If k < 0 OrElse k >= s.Length OrElse s(k) <> "/"c Then Return -1
                k = Numero(s, k + 1, 4, 4, ano)
            Else
                Return -1
            End If
            If k < 0 Then Return -1
            ' A time follows when the space is followed by h:mm.
            If k + 1 < s.Length AndAlso s(k) = " "c AndAlso Char.IsDigit(s(k + 1)) Then
                Dim t As Integer = Numero(s, k + 1, 1, 2, hora)
                If t > 0 AndAlso t < s.Length AndAlso s(t) = ":"c Then
                    t = Numero(s, t + 1, 2, 2, minuto)
                    If t < 0 Then Return -1
                    If t < s.Length AndAlso s(t) = ":"c Then
                        t = Numero(s, t + 1, 2, 2, segundo)
                        If t < 0 Then Return -1
                    End If
                    temHora = True
                    k = t
                End If
            End If
            If k < s.Length AndAlso Not (s(k) = ")"c OrElse s(k) = ","c OrElse Char.IsWhiteSpace(s(k))) Then Return -1
            Dim d As Date
            Try
                d = New Date(ano, mes, dia, hora, minuto, segundo)
            Catch ex As ArgumentOutOfRangeException
                Return -1
            End Try
            If temHora Then
                data = "'" & d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
            Else
                data = "'" & d.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "'"
            End If
            Return k
        End Function
    End Class

End Namespace
