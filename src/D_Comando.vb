Option Strict Off
Option Explicit On

''' <summary>
''' Runs a statement with ? markers through an ADODB.Command, binding the values in order as text
''' parameters. Numbers are written with a point as decimal separator, whatever the culture.
''' </summary>
Module D_Comando
    Public Function D_fExecutaCmd(ByVal pCn As ADODB.Connection, ByVal pSql As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command
        Dim sValor As String

        cmd.ActiveConnection = pCn
        cmd.CommandText = pSql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each v As Object In pValores
            If TypeOf v Is String Then
                sValor = v
            Else
                sValor = Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture)
            End If
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(sValor), 1), sValor))
        Next
        D_fExecutaCmd = cmd.Execute()
    End Function

    ''' <summary>Closes a recordset that is open; Nothing or one already closed is left as it is.</summary>
    Public Sub D_FechaRecordset(ByVal pRs As ADODB.Recordset)
        If pRs IsNot Nothing AndAlso pRs.State = ADODB.ObjectStateEnum.adStateOpen Then pRs.Close()
    End Sub
End Module
