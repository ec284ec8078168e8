' Stand-in helper for the maker's shared libraries: parameterised SQL on the session connection (HSIS.BDConexao), used by the CR77Lib/CRSegMgr80 stand-ins.
Option Strict Off
Option Explicit On

Namespace CR77Lib

    ''' <summary>Runs SQL with "?" parameters (ADODB.Command) on the session's connection.</summary>
    Friend Module CrBanco

        ''' <summary>Builds a command on HSIS.BDConexao; every value is bound as text, Nothing as NULL.</summary>
        Private Function MontaComando(sql As String, valores() As Object) As ADODB.Command
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = CR77LibLogin.HSIS.BDConexao
            cmd.CommandText = sql
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            For Each v As Object In valores
                Dim valor As Object
                If v Is Nothing OrElse IsDBNull(v) Then
                    valor = DBNull.Value
                Else
                    valor = CStr(v)
                End If
                Dim tamanho As Integer = If(IsDBNull(valor), 1, Math.Max(Len(CStr(valor)), 1))
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, tamanho, valor))
            Next
            Return cmd
        End Function

        ''' <summary>A SELECT; returns the recordset.</summary>
        Public Function Consulta(sql As String, ParamArray valores() As Object) As ADODB.Recordset
            Return MontaComando(sql, valores).Execute()
        End Function

        ''' <summary>An INSERT/UPDATE/DELETE.</summary>
        Public Sub Executa(sql As String, ParamArray valores() As Object)
            MontaComando(sql, valores).Execute()
        End Sub

        ''' <summary>The first column named <paramref name="campo"/> of the first row, or <paramref name="padrao"/> when there is no row or it is NULL.</summary>
        Public Function Valor(sql As String, campo As String, padrao As Object, ParamArray valores() As Object) As Object
            Dim rs As ADODB.Recordset = Consulta(sql, valores)
            Dim v As Object = padrao
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields(campo).Value) Then v = rs.Fields(campo).Value
            End If
            rs.Close()
            Return v
        End Function

        ''' <summary>True when the session has a connection to use.</summary>
        Public Function Conectado() As Boolean
            Return CR77LibLogin.HSIS.BDConexao IsNot Nothing
        End Function

    End Module

End Namespace
