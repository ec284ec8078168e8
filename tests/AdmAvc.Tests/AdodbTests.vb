Imports System.Configuration

''' <summary>What the program relies on from the ADO stand-in.</summary>
Public Class AdodbTests

    <Fact>
    Public Sub RegrasDoAdo()
        ' Own connection with the configured data source (the session boot is not needed here).
        Dim cn As New ADODB.Connection
        cn.Open(ConfigurationManager.ConnectionStrings("AVC").ConnectionString)
        Try
            cn.Execute("CREATE TEMPORARY TABLE TST_ADO (Cod INT, Nome VARCHAR(20), Valor DECIMAL(9,2), Data DATE)")
            ' Backslashes in hand-quoted text stay literal.
            cn.Execute("INSERT INTO TST_ADO VALUES (1,'a\b',1.5,'2024-03-31'),(2,NULL,NULL,NULL)")
            ' Rows are buffered: other statements run while the recordset is open. Names are
            ' case-insensitive and the first of two equal names wins.
            Dim rs = cn.Execute("SELECT Cod, Nome, Valor, Data, Cod + 10 AS COD FROM TST_ADO ORDER BY Cod", , 0)
            Dim n As Integer = 0
            Do While Not rs.EOF
                n += 1
                Assert.Equal(n, CInt(rs("cod").Value))
                cn.Execute("UPDATE TST_ADO SET Valor = 9 WHERE Cod = " & rs.Fields("COD").Value, Options:=&H0)
                Assert.Equal(2L, CLng(cn.Execute("SELECT COUNT(*) AS Total FROM TST_ADO").Fields("TOTAL").Value))
                If n = 1 Then
                    Assert.Equal("a\b", rs.Fields("nome").Value)
                    Assert.Equal(1.5, CDbl(rs.Fields("Valor").Value))
                    Assert.Equal(#3/31/2024#, rs.Fields("Data").Value)
                Else
                    ' NULL is DBNull.Value.
                    Assert.True(IsDBNull(rs.Fields("Nome").Value))
                    Assert.True(IsDBNull(rs.Fields("Data").Value))
                End If
                rs.MoveNext()
            Loop
            Assert.Equal(2, n)
            rs.Close()
            ' Command: ? bound in order, a ? inside quotes is text, the backslash value is kept.
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = "SELECT Cod, '?' AS Q FROM TST_ADO WHERE Nome = ? AND Valor = ?"
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, "a\b"))
            cmd.Parameters.Append(cmd.CreateParameter("Valor", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 2, "9"))
            rs = cmd.Execute()
            Assert.Equal(1, CInt(rs.Fields("Cod").Value))
            Assert.Equal("?", rs.Fields("Q").Value)
            ' A failed statement raises; an unopened recordset raises on EOF.
            Assert.ThrowsAny(Of Exception)(Sub() cn.Execute("SELECT Nada FROM TST_ADO"))
            Assert.ThrowsAny(Of Exception)(Function() New ADODB.Recordset().EOF)
        Finally
            cn.Execute("DROP TEMPORARY TABLE IF EXISTS TST_ADO")
            cn.Close()
        End Try
    End Sub
End Class
