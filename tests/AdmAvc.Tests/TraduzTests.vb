Imports System.Configuration
Imports System.Globalization
Imports System.Threading

''' <summary>The SQL translator oSQL: every marker, a failure, and a translated statement run on MariaDB.</summary>
Public Class TraduzTests

    Private Shared Function Traduz(sql As String) As String
        Assert.True(oSQL.CR_Traduz(sql, False), oSQL.CR_MsgErro)
        Return oSQL.CR_SQLGerado
    End Function

    <Fact>
    Public Sub Marcadores()
        Dim cultura = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            ' Text: quotes doubled, other markers inside kept, ] closes only before , ) space or end.
            Assert.Equal("A='O''Neil %1 #2 @3 ?]x' AND B=''", Traduz("A=$[O'Neil %1 #2 @3 ?]x] AND B=$[]"))
            ' Integer, negative, empty (NULL), and the odd &n.
            Assert.Equal("A=2024 AND B=-3 AND C=NULL AND D > 5", Traduz("A=%2024 AND B=%-3 AND C=% AND D > &5"))
            ' Decimal with comma or point, list neighbours and exponent.
            Assert.Equal("VALUES (12.5,0.08,-1.5E-05,3,7.25)", Traduz("VALUES (#12,5,#0,08,#-1,5E-05,#3,#7.25)"))
            ' Dates dd/mm/yyyy (with time) and yyyy-mm-dd.
            Assert.Equal("D BETWEEN '2024-03-01' AND '2024-03-31 12:30:00' AND E>'2024-04-30')",
                         Traduz("D BETWEEN @1/3/2024 AND @31/03/2024 12:30:00 AND E>@2024-04-30)"))
            ' IN LIST, outer-join NULL in ON dropped, plain NULL kept, ? and quoted text copied.
            Assert.Equal("SELECT * FROM (A LEFT JOIN B ON A.x = B.x AND A.y = B.y) WHERE B.z IS NULL AND T IN ('1','3') AND K=? AND L='$[%'",
                         Traduz("SELECT * FROM (A LEFT JOIN B ON A.x = B.x NULL AND A.y = B.y NULL) WHERE B.z IS NULL AND T IN LIST ($[1],$[3]) AND K=? AND L='$[%'"))
            Assert.Equal("UPDATE T SET D = NULL, V = NULL", Traduz("UPDATE T SET D = NULL, V = NULL"))
            ' Malformed markers fail with a message and the text as far as it got.
            Assert.False(oSQL.CR_Traduz("SELECT * FROM T WHERE A=$[abc", False))
            Assert.NotEqual("", oSQL.CR_MsgErro)
            Assert.Equal("SELECT * FROM T WHERE A=", oSQL.CR_SQLGerado)
            Assert.False(oSQL.CR_Traduz("UPDATE T SET V=# WHERE K=%1"))
            Assert.False(oSQL.CR_Traduz("SELECT * FROM T WHERE D=@31/02/2024"))
        Finally
            Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub TraduzidoRodaNoBanco()
        ' Own connection with the configured data source (the session boot is not needed here).
        Dim cn As New ADODB.Connection
        cn.Open(ConfigurationManager.ConnectionStrings("AVC").ConnectionString)
        Try
            cn.Execute("CREATE TEMPORARY TABLE TST_FILIAL (filCodEmpresa CHAR(3), filNroFilial SMALLINT, filNome VARCHAR(40))")
            cn.Execute("CREATE TEMPORARY TABLE TST_FIL_ENC (CodEmpresa CHAR(3), NroFilial SMALLINT, CodEncargo CHAR(4), PercEncargo DECIMAL(9,4), DataIni DATE)")
            cn.Execute(Traduz("INSERT INTO TST_FILIAL VALUES ($[001],%1,$[Matriz O'Brien]),($[001],%2,$[Filial \ 2])"))
            cn.Execute(Traduz("INSERT INTO TST_FIL_ENC VALUES ($[001],%1,$[E1],#12,5,@01/03/2024)"))
            ' Shaped like the branch-charges query (o77CesQLPFilEncargo MontaSet).
            Dim rs = cn.Execute(Traduz("SELECT * FROM (TST_FILIAL LEFT JOIN TST_FIL_ENC ON TST_FILIAL.filNroFilial = TST_FIL_ENC.NroFilial NULL" &
                                       " AND TST_FILIAL.filCodEmpresa = TST_FIL_ENC.CodEmpresa NULL) WHERE TST_FILIAL.filCodEmpresa = $[001]" &
                                       " AND filNroFilial IN LIST (%1,%2) AND (DataIni IS NULL OR DataIni <= @31/03/2024) ORDER BY filNroFilial"), , 0)
            Assert.Equal("Matriz O'Brien", rs.Fields("filNome").Value)
            Assert.Equal(12.5, CDbl(rs.Fields("PercEncargo").Value))
            Assert.Equal(#3/1/2024#, rs.Fields("DataIni").Value)
            rs.MoveNext()
            Assert.Equal("Filial \ 2", rs.Fields("filNome").Value)
            Assert.True(IsDBNull(rs.Fields("CodEncargo").Value))
            rs.MoveNext()
            Assert.True(rs.EOF)
        Finally
            cn.Execute("DROP TEMPORARY TABLE IF EXISTS TST_FILIAL, TST_FIL_ENC")
            cn.Close()
        End Try
    End Sub
End Class
