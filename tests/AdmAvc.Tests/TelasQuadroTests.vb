Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Staffing-table screens opened behind the licence, as sign-in and company selection leave the
''' session: planned QL, realized QL, realized-QL charts, turnover and its rounding dialog. Each
''' test uses its own company code (T3A...) and its own person codes, and deletes its rows first.
''' </summary>
Public Class TelasQuadroTests

    ' ---------------------------------------------------------------- helpers

    ''' <summary>Session for the company, a main window for the screens' icon, and the base rows of the company.</summary>
    Private Shared Sub Prepara(emp As String)
        ' The session for the company is opened before anything else, so the main window and every
        ' delete and insert below run against that company's session.
        TestSession.Abre(emp)
        ' The main window is created only when none exists yet, so every test in the same process
        ' reuses one shared window instead of creating its own.
        If CR77LibView.FMDI Is Nothing Then CR77LibView.FMDI = New MDIDesenv()
        ' p is this company's person-code base (offset 0). The person deletes below cover p to
        ' p+99, which is the whole block of 100 codes that Pessoa hands out for one company
        ' letter.
        Dim p As Integer = Pessoa(emp, 0)
        ' The QL tables are emptied for this company only. Detail tables are listed with their
        ' parents, and CES_CARGO is cleared here so that its two cargos can be inserted again
        ' below.
        For Each t In {"CES_QL_CONTROLE", "CES_QL_PARAMETRO", "CES_QL_PLANEJADO", "CES_QL_PLANEJADO_DET_ENC", "CES_QL_EXISTENTE",
                       "CES_QL_EXISTENTE_DET_ENC", "CES_QL_TEMPORARIO", "CES_QL_TEMPORARIO_DET_ENC", "CES_CARGO"}
            ' Each delete filters on CodEmpresa, so the rows of the other T3 companies stay in
            ' place and tests that use different codes cannot disturb each other.
            TestSession.Sql("DELETE FROM " & t & " WHERE CodEmpresa='" & emp & "'")
        Next
        ' The deletes run before the inserts, so a rerun finds no leftovers and the inserts cannot
        ' hit duplicate keys. TIPO_PESSOA 'T3P' is shared by all T3 companies, so it is recreated
        ' every time. In CES_QL_PARAMETRO, the 0.5 is the charges rate: the include test shows it
        ' as 0,5000 and turns a 3,000.00 budget into 1,500.00 of charges. CES_QL_CONTROLE starts
        ' with situation 0, and the closed-planning test sets it to 1.
        TestSession.Sql("DELETE FROM FILIAL WHERE filCodEmpresa='" & emp & "'",
                        "DELETE FROM LOTACAO WHERE lotCodEmpresa='" & emp & "'",
                        "DELETE FROM TIPOFOLHA WHERE tflCodFolha='" & emp & "'",
                        "DELETE FROM FICHAFINANC_HEADER WHERE fihCodEmpresa='" & emp & "'",
                        "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN " & p & " AND " & (p + 99),
                        "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN " & p & " AND " & (p + 99),
                        "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa='T3P'",
                        "INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao) VALUES ('T3P','Empregado T3')",
                        "INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('" & emp & "',1,'Matriz T3',0)",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('" & emp & "','L1','Vendas',0),('" & emp & "','L2','Compras',0)",
                        "INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('" & emp & "','C1','Vendedor',0),('" & emp & "','C2','Gerente',0)",
                        "INSERT INTO CES_QL_CONTROLE VALUES ('" & emp & "',2024,0)",
                        "INSERT INTO CES_QL_PARAMETRO VALUES ('" & emp & "',1,0.5,0,220)")
    End Sub

    ''' <summary>Person codes of a company: T3A 93100.., T3B 93200...</summary>
    Private Shared Function Pessoa(emp As String, n As Integer) As Integer
        ' For "T3A", Substring(2,1) is "A", Asc gives 65, and 65-64 is 1, so the result is
        ' 93000+100+n = 93100+n. "T3B" gives 93200+n. Each letter owns 100 codes, so n must stay
        ' below 100 to avoid running into the next company's block.
        Return 93000 + (Asc(emp.Substring(2, 1)) - 64) * 100 + n
    End Function

    ''' <summary>March 2024 payroll (consolidating sheet) of three people in filial 1, lotação L1: two C1 (2000, 3000), one C2 (5000) admitted on 10/03.</summary>
    Private Shared Sub FolhaMarco(emp As String)
        ' The sheet's code is the company code itself, which is why Prepara deletes TIPOFOLHA by
        ' tflCodFolha. tflFolhaConsolidadora is 1 because the payroll-based generation works from
        ' the consolidating sheet.
        TestSession.Sql("INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominFolha, tflTipoFolha, tflFolhaConsolidadora) VALUES ('" & emp & "','" & emp & "','Mensal',0,1)")
        ' Each tuple holds (person offset, cargo, salary, contract start). Only person 3 starts
        ' inside March 2024, so the realized QL counts one admission, in C2.
        Dim pessoas = {(1, "C1", 2000, "2020-01-01"), (2, "C1", 3000, "2021-05-01"), (3, "C2", 5000, "2024-03-10")}
        For Each x In pessoas
            Dim cod As Integer = Pessoa(emp, x.Item1)
            ' Each person gets three rows: the contract (start date, lotação L1), the function
            ' (cargo, salary, no dismissal) and a 202403 financial header in filial 1, L1, type
            ' T3P with the same salary. C1 therefore sums to 2 people and 5000, and C2 to 1 person
            ' and 5000, each with 2500 of charges at the 0.5 rate.
            TestSession.Sql("INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuDtInicioContrato, pfuCodLotacao, pfuTipoSalario) VALUES (" & cod & ",'" & x.Item4 & "','L1','0')",
                            "INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffValorSalario, pffDtRescisao) VALUES (" & cod & ",'" & x.Item2 & "'," & x.Item3 & ",NULL)",
                            "INSERT INTO FICHAFINANC_HEADER VALUES (" & cod & ",202403,'" & emp & "',0,'2024-03-01','" & emp & "',1,'L1','" & x.Item2 & "','T3P'," & x.Item3 & ",'0')")
        Next
    End Sub

    ''' <summary>The grid's non-empty rows below the header, columns joined with "|".</summary>
    Private Shared Function Linhas(g As VBLibrary.VB6MSFlexGrid) As List(Of String)
        Dim lista As New List(Of String)
        ' Row 0 is the header, so reading starts at row 1.
        For r As Integer = 1 To g.Rows - 1
            Dim cels As New List(Of String)
            For c As Integer = 0 To g.Cols - 1
                cels.Add(g.TextMatrix(r, c))
            Next
            ' TrimEnd removes only trailing separators. Inner empty cells survive, as in
            ' "TOTAIS|||0|0,00", which is why expected rows have different numbers of columns.
            Dim s As String = String.Join("|", cels).TrimEnd("|"c)
            ' A row whose cells are all empty collapses to "" and is dropped, so blank padding
            ' rows at the end of a grid never take part in a comparison.
            If s <> "" Then lista.Add(s)
        Next
        Return lista
    End Function

    Private Shared Function Itens(l As VBLibrary.VB6ListBox) As List(Of String)
        Dim lista As New List(Of String)
        For i As Integer = 0 To l.ListCount - 1
            lista.Add(l.List(i))
        Next
        Return lista
    End Function

    Private Shared Function Msg(titulo As String, codigo As Integer) As String
        ' Builds the entry the way TestSession.Mensagens records it, as title|text. The text comes
        ' from the message catalogue by its code, so the test does not repeat the wording.
        Return titulo & "|" & CR77Lib.oErr.TextoMensagem(codigo)
    End Function

    Private Shared Function Planejado(emp As String, compet As Integer, cargo As String) As Object
        ' Reads one CES_QL_PLANEJADO row as quantity/remuneration/charges, with filial 1, lotação
        ' L1 and type T3P fixed. For example, 3 people at 1000 with the 0.5 rate read
        ' "3/3000.00/1500.00".
        Return TestSession.Valor("SELECT CONCAT(Quantidade,'/',Remuneracao,'/',Encargos) AS v FROM CES_QL_PLANEJADO WHERE CodEmpresa='" & emp &
                                 "' AND Competencia=" & compet & " AND NroFilial=1 AND CodEmpresaLotacao='" & emp & "' AND CodLotacao='L1' AND TipoPessoa='T3P' AND CodEmpresaCargo='" & emp & "' AND CodCargo='" & cargo & "'")
    End Function

    ' ---------------------------------------------------------------- f77QLPlanejado

    <Fact>
    Public Sub QLPlanejado_inclui_um_cargo_planejado_e_mostra_no_quadro()
        ' Prepara runs first in each test and deletes the company's rows, so the order in which
        ' the tests run does not matter.
        Prepara("T3A")
        Dim f As New f77QLPlanejado
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            ' Setting a command button's Value to True fires its click, as in VB6. Here that runs
            ' the search for the typed competência.
            f.cmdBusca.Value = True                       ' Nothing planned yet
            Assert.False(f.lblSituacao.Visible)
            ' With nothing planned, only the totals row is filled. Numbers use the comma decimal
            ' and dot thousands format that every grid assertion here expects.
            Assert.Equal({"TOTAIS|||0|0,00"}, Linhas(f.grQLP).ToArray())

            ' Filial, lotação and tipo chosen in the selectors, then INCLUI.
            f.CRFILIAL1.CR_SetFilial(1)
            f.CRLOT1.CR_SetLotacao("L1")
            f.CRTPES1.CR_SetTipoPessoa("T3P")
            ' INCLUI is pressed only after filial, lotação and person type are set in the
            ' selectors. The frame then shows the rate from CES_QL_PARAMETRO as 0,5000.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            Assert.True(f.frEdicao.Visible)
            Assert.Equal("0,5000", f.lblPercentual.Caption)

            ' The cargo from its pick list; value and quantity typed, Enter computes the budget.
            EscolheNaLista("C1")
            f.cmdPList(0).Value = True
            Assert.Equal("C1", f.txCodCargo.Text)
            Assert.Equal("Vendedor", f.lblCargo.Caption)
            f.txValorCargo.Text = "1000"
            f.txQuantidade.Text = "3"
            ' Enter does the arithmetic: budget 1000*3 = 3000, charges 3000*0.5 = 1500, total
            ' 3000+1500 = 4500.
            TeclaEnter(f.txQuantidade)
            Assert.Equal("3.000,00", f.txOrcamento.Text)
            Assert.Equal("1.500,00", f.txEncargos.Text)
            Assert.Equal("4.500,00", f.lblTotal.Caption)

            ' Resposta is set before saving so that the confirmation box is answered Yes;
            ' Mensagens then holds exactly that one confirmation.
            TestSession.Resposta = MsgBoxResult.Yes
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Equal({Msg("Confirmação", 724)}, TestSession.Mensagens.ToArray())
            ' The stored remuneration is the budget of 3000, not the unit value of 1000 that was
            ' typed.
            Assert.Equal("3/3000.00/1500.00", Planejado("T3A", 202403, "C1"))
            Assert.False(f.frEdicao.Visible)
            ' Each level of the grid is indented by five more spaces: filial, then lotação, then
            ' person type followed by cargo, quantity and total. The totals row repeats 3 and
            ' 4.500,00.
            Assert.Equal({"1-Matriz T3", "     L1-Vendas", "          T3P-Empregado T3|C1|Vendedor|3|4.500,00", "TOTAIS|||3|4.500,00"}, Linhas(f.grQLP).ToArray())
            Assert.Contains(Itens(f.List1), Function(s) s.StartsWith("2024/03"))
        Finally
            ' Unloading happens in Finally, so a failed assertion does not leave the form open for
            ' the next test.
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QLPlanejado_inclusao_de_cargo_ja_planejado_nao_grava_encargos()
        Prepara("T3F")
        ' C1 is already planned for 2024/03 (3, 3000, 600), origin 2 is set, and charge E1 at rate
        ' 0.2 is configured for T3P. Including C1 again is then expected to end with message 15
        ' and to write no charge detail.
        TestSession.Sql("UPDATE CES_QL_PARAMETRO SET OrigemOrcamento=2 WHERE CodEmpresa='T3F'",
                        "DELETE FROM CES_QL_ENCARGOS WHERE CodEmpresa='T3F'",
                        "INSERT INTO CES_QL_ENCARGOS VALUES ('T3F','T3P','E1',0.2,0,0,0)",
                        "INSERT INTO CES_QL_PLANEJADO VALUES (202403,'T3F',1,'T3F','L1','T3P','T3F','C1',3,3000,600)")
        Dim f As New f77QLPlanejado
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            f.cmdBusca.Value = True
            f.CRFILIAL1.CR_SetFilial(1)
            f.CRLOT1.CR_SetLotacao("L1")
            f.CRTPES1.CR_SetTipoPessoa("T3P")
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            EscolheNaLista("C1")
            f.cmdPList(0).Value = True
            f.txValorCargo.Text = "1000"
            f.txQuantidade.Text = "3"
            TeclaEnter(f.txQuantidade)
            TestSession.Resposta = MsgBoxResult.Yes
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            ' The message is matched only by its ending, so its title does not matter. The Null
            ' result means no charge detail row exists for the company.
            Assert.Contains(TestSession.Mensagens, Function(m) m.EndsWith(oErr.TextoMensagem(15)))
            Assert.Null(TestSession.Valor("SELECT ValorEncargo AS v FROM CES_QL_PLANEJADO_DET_ENC WHERE CodEmpresa='T3F'"))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QLPlanejado_fechado_recusa_a_inclusao()
        Prepara("T3A")
        ' Situacao=1 on the control row closes planning. The search then shows lblSituacao, and
        ' INCLUI answers with the fixed criticism and does not open the frame.
        TestSession.Sql("UPDATE CES_QL_CONTROLE SET Situacao=1 WHERE CodEmpresa='T3A'")
        Dim f As New f77QLPlanejado
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            f.cmdBusca.Value = True
            Assert.True(f.lblSituacao.Visible)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            Assert.Equal({"Crítica|Planejamento está Fechado!"}, TestSession.Mensagens.ToArray())
            Assert.False(f.frEdicao.Visible)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QLPlanejado_gera_o_quadro_inicial_da_folha_para_dois_meses()
        Prepara("T3B")
        FolhaMarco("T3B")
        Dim f As New f77QLPlanejado
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            ' The parameters frame opens with the payroll source (optGeracao(1)) already selected.
            f.cmdParametros.Value = True
            Assert.True(f.optGeracao(1).Value)            ' from the payroll
            ' Generating forward over 2 months fills 202403 and 202404 with the same figures, and
            ' both competências then appear in List1.
            f.chkGeraAvante.Value = 1
            f.txMeses.Text = "2"
            f.cmdGeraQL.Value = True
            Assert.Empty(TestSession.Mensagens)
            For Each compet In {202403, 202404}
                ' C1 has 2 people, 2000+3000 = 5000, with charges of 2500 at 0.5. C2 has 1 person
                ' at 5000 with charges of 2500.
                Assert.Equal("2/5000.00/2500.00", Planejado("T3B", compet, "C1"))
                Assert.Equal("1/5000.00/2500.00", Planejado("T3B", compet, "C2"))
            Next
            Assert.False(f.frParametros.Visible)
            ' Each row's total is remuneration plus charges, 7.500,00 per cargo. The second cargo
            ' row leaves the filial, lotação and type columns blank because they repeat, and C2 is
            ' listed before C1. The totals are 3 people and 15.000,00.
            Assert.Equal({"1-Matriz T3", "     L1-Vendas", "          T3P-Empregado T3|C2|Gerente|1|7.500,00", "|C1|Vendedor|2|7.500,00", "TOTAIS|||3|15.000,00"},
                         Linhas(f.grQLP).ToArray())
            Assert.Equal(2, Itens(f.List1).Count)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---------------------------------------------------------------- f77QLExistente

    <Fact>
    Public Sub QLExistente_gera_o_realizado_da_folha_e_compara_com_o_planejado()
        Prepara("T3C")
        FolhaMarco("T3C")
        ' Only C1 is planned (3 people, 6000, 3000). C2 has no plan, so its planned columns show
        ' zero.
        TestSession.Sql("INSERT INTO CES_QL_PLANEJADO VALUES (202403,'T3C',1,'T3C','L1','T3P','T3C','C1',3,6000,3000)")
        Dim f As New f77QLExistente
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            ' The label names the planned competência the comparison uses, here the same month as
            ' the one typed.
            Assert.Equal("Planejado 2024/03", f.lblUltPlanejado.Caption)
            f.cmdGera.Value = True
            Assert.Empty(TestSession.Mensagens)
            Dim real As String = "SELECT CONCAT(Quantidade,'/',Remuneracao,'/',Encargos,'/',Admissoes,'/',Desligamentos) AS v FROM CES_QL_EXISTENTE WHERE CodEmpresa='T3C' AND Competencia=202403 AND NroFilial=1 AND CodLotacao='L1' AND TipoPessoa='T3P' AND CodCargo="
            ' Realized C1 has 2 people, 5000 and 2500, with no admission. C2 has 1 person and 1
            ' admission, because that contract starts on 2024-03-10, inside the month.
            Assert.Equal("2/5000.00/2500.00/0/0", TestSession.Valor(real & "'C1'"))
            Assert.Equal("1/5000.00/2500.00/1/0", TestSession.Valor(real & "'C2'"))
            ' Columns are planned quantity, realized quantity and their difference, then planned
            ' amount, realized amount and their difference, then admissions and further counts.
            ' For C1: 3, 2 and -1, then 6000+3000 = 9.000,00 against 7.500,00, a difference of
            ' -1.500,00. The totals are 3/3/0 and 9.000,00/15.000,00/6.000,00.
            Assert.Equal({"1-Matriz T3", "     L1-Vendas",
                          "          T3P-Empregado T3|C1|Vendedor|3|2|-1|9.000,00|7.500,00|-1.500,00|0|0|0",
                          "|C2|Gerente|0|1|1|0,00|7.500,00|7.500,00|1|0|0",
                          "TOTAIS|||3|3|0|9.000,00|15.000,00|6.000,00|1|0|0"}, Linhas(f.grQLE).ToArray())
            Assert.Contains(Itens(f.List1), Function(s) s.StartsWith("2024/03"))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QLExistente_com_planejado_anterior_mostra_os_encargos_do_mes()
        Prepara("T3E")
        ' The plan exists only for February, while realized charge details exist for both months:
        ' 150 in March and 99 in February.
        TestSession.Sql("INSERT INTO CES_QL_PLANEJADO VALUES (202402,'T3E',1,'T3E','L1','T3P','T3E','C1',3,6000,3000)",
                        "INSERT INTO CES_QL_EXISTENTE VALUES (202403,'T3E',1,'T3E','L1','T3P','T3E','C1',2,5000,2500,0,0,0)",
                        "INSERT INTO CES_QL_EXISTENTE_DET_ENC VALUES (202403,'T3E',1,'T3E','L1','T3P','T3E','C1','INSS',1,150)",
                        "INSERT INTO CES_QL_EXISTENTE_DET_ENC VALUES (202402,'T3E',1,'T3E','L1','T3P','T3E','C1','INSS',1,99)")
        Dim f As New f77QLExistente
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            Assert.Equal("Planejado 2024/02", f.lblUltPlanejado.Caption)
            f.cmdBusca.Value = True
            ' The search copies March's charge of 150 into the temporary detail table, not
            ' February's 99.
            Assert.Equal(150.0, CDbl(TestSession.Valor("SELECT ValorEncargo AS v FROM CES_QL_TEMPORARIO_DET_ENC WHERE CodEmpresa='T3E' AND Competencia=202403 AND CodEncargo='INSS'")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QLExistente_gerar_por_grupo_de_rubricas_sem_grupo_e_recusado()
        Prepara("T3C")
        FolhaMarco("T3C")
        Dim f As New f77QLExistente
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            ' Choosing remuneration by rubric group with no group selected makes Gera stop with
            ' message 715, titled Remuneração, and write no realized rows.
            f.optCalculo(1).Value = True                  ' remuneração by rubric group, none chosen
            f.cmdGera.Value = True
            Assert.Equal({Msg("Remuneração", 715)}, TestSession.Mensagens.ToArray())
            Assert.Equal(0L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_EXISTENTE WHERE CodEmpresa='T3C'")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---------------------------------------------------------------- f77GrafQLRealizado

    <Fact>
    Public Sub GrafQLRealizado_prepara_a_base_e_pede_o_grafico_mensal()
        Prepara("T3D")
        ' For C1 in 202403 there are 3 planned and 2 realized, which the temporary base must show
        ' as "2/3".
        TestSession.Sql("INSERT INTO CES_QL_PLANEJADO VALUES (202403,'T3D',1,'T3D','L1','T3P','T3D','C1',3,6000,3000)",
                        "INSERT INTO CES_QL_EXISTENTE VALUES (202403,'T3D',1,'T3D','L1','T3P','T3D','C1',2,5000,2500,0,1,0)")
        Dim f As New f77GrafQLRealizado
        Dim arquivo As String = ""
        Try
            f.Show(0)
            f.txeCompet(0).Text = "2024/03"
            f.txeCompet(1).Text = "2024/03"
            ' With chkAtuBaseGraf checked, printing first rebuilds CES_QL_TEMPORARIO; the query
            ' below reads that rebuilt base.
            f.chkAtuBaseGraf.Value = 1
            f.opGeracao(1).Value = True
            f.optOpcEmis(1).Value = True                  ' break by filial, detail by cargo
            f.optOpc(2).Value = True
            f.LstFilial.Selected(0) = True
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr3Imprimir)
            Assert.Empty(TestSession.Mensagens)
            Assert.Equal("2/3", TestSession.Valor("SELECT CONCAT(Quantidade,'/',QuantPlanejada) AS v FROM CES_QL_TEMPORARIO WHERE CodEmpresa='T3D' AND Competencia=202403 AND CodCargo='C1'"))
            ' Report1 is a private field, so it is read by reflection to reach the file holding
            ' the report request.
            Dim rel As CRRelMgr80.CRGerenciadorRelatorios = GetType(f77GrafQLRealizado).GetField("Report1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
            arquivo = rel.ArquivoPedido
            Dim texto As String = File.ReadAllText(arquivo)
            Assert.Contains("Relatório: " & HSIS.DiretorioRoot & "RELATS\rcqegc.rpt", texto)
            ' The selection formula carries the company, the competência range from both fields,
            ' and filial 1 from the selected list entry.
            Assert.Contains("Fórmula de seleção: {CES_QL_TEMPORARIO.CodEmpresa} = 'T3D' AND {CES_QL_TEMPORARIO.Competencia} >= 202403 AND {CES_QL_TEMPORARIO.Competencia} <= 202403 AND  {CES_QL_TEMPORARIO.NroFilial} In [1]", texto)
            Assert.Contains("[1] Competencia='2024/03 a 2024/03'", texto)
            ' The break-by-filial and detail-by-cargo choices reach the report as parameter [4]
            ' with the value 7.
            Assert.Contains("[4] Quebra = 7", texto)
            ' A user restricted to his own company keeps the selected-company option, and so the filter.
            HSIS.UsrNivel = 1
            HSIS.UsrNome = "T3DUSR"
            Dim g As New f77GrafQLRealizado
            g.Show(0)
            Assert.True(g.opCriAbr(0).Value)
            VBLibrary.VB6Methods.Unload6(g)
        Finally
            ' Other open forms with the same caption as f are closed. ToList copies OpenForms
            ' first, because closing a form changes that collection while it is being iterated.
            For Each j As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot f AndAlso x.Text = f.Text).ToList()
                j.Close()
            Next
            VBLibrary.VB6Methods.Unload6(f)
            ' The request file is deleted only when printing produced one.
            If arquivo <> "" AndAlso File.Exists(arquivo) Then File.Delete(arquivo)
        End Try
    End Sub

    ' ---------------------------------------------------------------- f77Rotatividade, f76Arredondamento

    Private Shared Sub Movimento(emp As String)
        ' L1: 20 at the end of March, 2 admitted, 3 dismissed; L2: 10, 0 and 1.
        TestSession.Sql("INSERT INTO CES_QL_EXISTENTE VALUES (202403,'" & emp & "',1,'" & emp & "','L1','T3P','" & emp & "','C1',20,0,0,2,3,0)",
                        "INSERT INTO CES_QL_EXISTENTE VALUES (202403,'" & emp & "',1,'" & emp & "','L2','T3P','" & emp & "','C2',10,0,0,0,1,0)")
    End Sub

    <Fact>
    Public Sub Rotatividade_calcula_o_indice_por_lotacao_e_competencia()
        Prepara("T3E")
        Movimento("T3E")
        Dim f As New f77Rotatividade
        Try
            f.Show(0)
            Assert.Contains(Itens(f.List1), Function(s) s.StartsWith("2024/03"))
            f.txeCompet.Text = "2024/03"
            f.txNroMeses.Text = "1"
            f.cmdBusca.Value = True                       ' Efetivo Médio, M=D
            Assert.Empty(TestSession.Mensagens)
            Assert.Equal("2024/03", f.grRot.TextMatrix(0, 1))
            ' L1: E=(21+20)/2=20.5, 3*100/20.5=14.63; L2: E=10.5, 100/10.5=9.52; total 400/31=12.90.
            Assert.Equal({"1-Matriz T3", "     L1-Vendas|14,63", "     L2-Compras|9,52", "TOTAIS|12,90|0,00|0,00|0,00|0,00|0,00|0,00|0,00|0,00|0,00|0,00|0,00"},
                         Linhas(f.grRot).ToArray())
            ' A click on L1's index shows its detail over the grid, on the tab the user is on.
            f.grRot.Col = 1
            ' Col is set first so that the click lands on the index column. Row 2 is L1, because
            ' row 1 is the filial.
            ClicaLinha(f.grRot, 2)
            ' The detail frame must be visible and lie entirely inside its parent's client area.
            Assert.True(f.frDetalhe.Visible AndAlso f.frDetalhe.Parent.ClientRectangle.Contains(f.frDetalhe.Bounds))
            Assert.Equal("14,63", f.lblIndice.Caption)
            ' The formula changed after a search rebuilds the grid, M=(A+D)/2: 2.5*100/20.5, 0.5*100/10.5.
            f.chkAdm.Value = 1
            ' Checking chkAdm rebuilds the grid without a new search. L1 gives (2+3)/2 = 2.5, and
            ' 2.5*100/20.5 = 12.195 shows as 12,19, so the index is cut at two decimals, not
            ' rounded.
            Assert.Equal({"     L1-Vendas|12,19", "     L2-Compras|4,76"}, Linhas(f.grRot).Skip(1).Take(2).ToArray())
            ' A month without movement leaves no row to click: L1's old row shows nothing.
            f.cmdSai.Value = True
            f.txeCompet.Text = "2024/05"
            ' 2024/05 has no movement, so clicking the row where L1 used to be shows no frame and
            ' raises no message.
            f.cmdBusca.Value = True
            f.grRot.Col = 1
            ClicaLinha(f.grRot, 2)
            Assert.False(f.frDetalhe.Visible)
            Assert.Empty(TestSession.Mensagens)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub Arredondamento_escolhido_vale_para_o_indice()
        Prepara("T3F")
        Movimento("T3F")
        Dim f As New f77Rotatividade
        Try
            f.Show(0)
            f.txeCompet.Text = "2024/03"
            f.txNroMeses.Text = "1"
            ' Mode 5 (multiple of the interval, up) with interval 4.
            QuandoAbrir("f76Arredondamento", Sub(d)
                                                 Dim a As f76Arredondamento = CType(d, f76Arredondamento)
                                                 a.cbModo.SelectedIndex = 5
                                                 a.txInterv.Text = "4"
                                                 a.cmdOK.PerformClick()
                                             End Sub)
            f.cmdArredondamento.Value = True
            ' The dialog leaves its choice in the shared I_ModoArredonda and I_IntervArredondam,
            ' which the index then uses. Both are reset to 0 in Finally so that other tests start
            ' unrounded.
            Assert.Equal(5S, I_ModoArredonda)
            Assert.Equal(4S, I_IntervArredondam)
            f.cmdBusca.Value = True
            ' 14.63 -> 16, 9.52 -> 12, total 12.90 -> 16.
            Assert.Equal({"1-Matriz T3", "     L1-Vendas|16,00", "     L2-Compras|12,00"}, Linhas(f.grRot).Take(3).ToArray())
            Assert.StartsWith("TOTAIS|16,00|", Linhas(f.grRot)(3))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
            I_ModoArredonda = 0
            I_IntervArredondam = 0
        End Try
    End Sub

End Class
