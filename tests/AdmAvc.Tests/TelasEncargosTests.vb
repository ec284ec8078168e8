Imports System.Reflection
Imports Xunit

''' <summary>
''' Screens of salary distribution, planning years and charges, each opened behind the licence as
''' sign-in and company selection leave the session, against the private MariaDB with rows of the
''' companies T2A/T2B.
''' </summary>
Public Class TelasEncargosTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this runs before every test; the
    ''' Nothing check keeps the first FMDI instance and reuses it in later tests instead of
    ''' replacing it.
    ''' </summary>
    Public Sub New()
        If CR77LibView.FMDI Is Nothing Then CR77LibView.FMDI = New MDIDesenv()
    End Sub

    ' ---- helpers ----

    Private Shared Function Linha(grade As VBLibrary.VB6MSFlexGrid, r As Integer, ParamArray cols() As Integer) As String
        ' Reads row r at the given columns, in the order passed, and joins the cells with "|". For
        ' example, Linha(f.Grid1, 1, 0, 1, 2) gives "1|1.000,60|2" in the first test.
        Return String.Join("|", cols.Select(Function(c) grade.TextMatrix(r, c)))
    End Function

    Private Shared Function Itens(lista As VBLibrary.VB6ListBox) As String()
        ' Reads entries 0 to ListCount-1 in display order. An empty list gives an empty array, so
        ' an assert against {} would match.
        Return Enumerable.Range(0, lista.ListCount).Select(Function(i) lista.List(i)).ToArray()
    End Function

    ' ---- f77DistribuicaoSalarial ----

    Private Shared Sub DadosFolha(empresa As String)
        ' Clears the company's rows and persons 92001–92005 first, then inserts fresh ones, so
        ' each run starts from the same data. Persons 92001 and 92002 share a salary of 1000.60.
        ' 92004 has tipo salário '1' with a salary of 10. 92005 has a rescission date of
        ' 2024-01-31, before competence 202403. CES_DISTRIB_SALARIAL is emptied so the counts
        ' asserted later come only from this generation.
        TestSession.Sql("DELETE FROM FICHAFINANC_HEADER WHERE fihCodEmpresa='" & empresa & "'",
                        "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 92001 AND 92005",
                        "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 92001 AND 92005",
                        "DELETE FROM TIPOFOLHA WHERE tflCodEmpresa='" & empresa & "'",
                        "DELETE FROM PARAMCALC WHERE pclCodEmpresa='" & empresa & "'",
                        "DELETE FROM CES_DISTRIB_SALARIAL WHERE CodEmpresa='" & empresa & "'",
                        "INSERT INTO TIPOFOLHA (tflCodEmpresa, tflCodFolha, tflDenominFolha, tflTipoFolha, tflFolhaConsolidadora) VALUES ('" & empresa & "','T2F','Mensal T2',0,0)",
                        "INSERT INTO PARAMCALC (pclCodEmpresa, pclDataCompetencia, pclCodFolha, pclCaracFolha, pclDtInicVigencia, pclDtFimVigencia) VALUES ('" & empresa & "',202403,'T2F',0,'2024-03-01','2024-03-31')",
                        "INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuDtInicioContrato, pfuCodLotacao, pfuTipoSalario) VALUES " &
                        "(92001,'2020-01-01','01','2'),(92002,'2021-05-10','01','2'),(92003,'2019-02-01','02','2'),(92004,'2022-07-01','02','1'),(92005,'2018-01-01','01','2')",
                        "INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffValorSalario, pffDtRescisao) VALUES " &
                        "(92001,'C1',1000.60,NULL),(92002,'C1',1000.60,NULL),(92003,'C2',1500,NULL),(92004,'C3',10,NULL),(92005,'C1',9000,'2024-01-31')",
                        "INSERT INTO FICHAFINANC_HEADER (fihCodPessoa, fihDataCompet, fihTipoFolhaSecund, fihCaracFolha, fihDtInicVigencia, fihCodEmpresa, fihNroFilial, fihCodLotacao, fihCodCargo, fihTipoPessoa, fihSalario, fihTipoSalario) VALUES " &
                        "(92001,202403,'T2F',0,'2024-03-01','" & empresa & "',1,'01','C1','1',1000.60,'2')," &
                        "(92002,202403,'T2F',0,'2024-03-01','" & empresa & "',1,'01','C1','1',1000.60,'2')," &
                        "(92003,202403,'T2F',0,'2024-03-01','" & empresa & "',1,'02','C2','1',1500,'2')," &
                        "(92004,202403,'T2F',0,'2024-03-01','" & empresa & "',1,'02','C3','1',10,'1')," &
                        "(92005,202403,'T2F',0,'2024-03-01','" & empresa & "',1,'01','C1','1',9000,'2')")
    End Sub

    <Fact>
    Public Sub DistribuicaoSalarial_gera_pelos_salarios_da_folha_e_imprime()
        TestSession.Abre("T2A")
        DadosFolha("T2A")
        ' The form is created before the Try so that the Finally can always unload it, even when
        ' an assert fails.
        Dim f As New f77DistribuicaoSalarial
        Try
            f.Show(0)
            f.txeCompet.Text = "202403"
            ' The list choice is given before cmdPList(2) is pressed. The lblFolha assert after
            ' the click checks that "T2F" reached the screen.
            EscolheNaLista("T2F")
            f.cmdPList(2).Value = True
            Assert.Equal("T2F", f.lblFolha.Caption)
            f.cmdGeraDistribuicao.Value = True

            Assert.Empty(TestSession.Mensagens)
            ' The dismissed person (92005) is left out; the hourly one is 10 x 220; the mode keeps its cents.
            Assert.Equal(4, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_DISTRIB_SALARIAL WHERE CodEmpresa='T2A' AND IdentUsuario='TESTE'")))
            ' Four rows remain once 92005 is dropped: 1000.60 + 1000.60 + 1500 + 2200 (10 x 220) =
            ' 5701.20.
            Assert.Equal(5701.2D, CDec(TestSession.Valor("SELECT SUM(Valor) AS v FROM CES_DISTRIB_SALARIAL WHERE CodEmpresa='T2A' AND IdentUsuario='TESTE'")))
            ' Each distribution row holds its index, its value in pt-BR format with "." for
            ' thousands and "," for decimals, and its count. 1.000,60 occurs twice, and each of
            ' the others occurs once.
            Assert.Equal("1|1.000,60|2", Linha(f.Grid1, 1, 0, 1, 2))
            Assert.Equal("2|1.500,00|1", Linha(f.Grid1, 2, 0, 1, 2))
            Assert.Equal("3|2.200,00|1", Linha(f.Grid1, 3, 0, 1, 2))
            ' The summary starts at row 5. M.A.P. is the mass divided by the frequency, 5701.20 /
            ' 4 = 1425.30. MODA is the value seen most often, 1000.60.
            Assert.Equal("Frequência|4", Linha(f.Grid1, 5, 1, 2))
            Assert.Equal("Massa|5.701,20", Linha(f.Grid1, 6, 1, 2))
            Assert.Equal("M.A.P.|1.425,30", Linha(f.Grid1, 7, 1, 2))
            Assert.Equal("MODA|1.000,60", Linha(f.Grid1, 8, 1, 2))

            ' Print: the report request carries this user's rows and the totals shown.
            Dim antes As Integer = Application.OpenForms.Count
            ' Printing must open exactly one new form. That newest form is the preview, and its
            ' first TextBox holds the request text checked below.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.cr3Imprimir)
            Assert.Equal(antes + 1, Application.OpenForms.Count)
            Dim previa As Form = Application.OpenForms(Application.OpenForms.Count - 1)
            Dim texto As String = Achar(Of TextBox)(previa).First().Text
            previa.Close()
            ' The request names rcdslv, filters by this company and user, and passes the same
            ' frequency, mass, M.A.P. and mode that the grid shows.
            Assert.Contains("rcdslv", texto)
            Assert.Contains("{CES_DISTRIB_SALARIAL.CodEmpresa} ='T2A' AND {CES_DISTRIB_SALARIAL.IdentUsuario}='TESTE'", texto)
            Assert.Contains("AbrangDistrEmpresa= 'Resumo Empresa'", texto)
            Assert.Contains("Frequencia= 4", texto)
            Assert.Contains("Massa= '5.701,20'", texto)
            Assert.Contains("MAP= '1.425,30'", texto)
            Assert.Contains("Moda= '1.000,60'", texto)
            Assert.Empty(TestSession.Mensagens)
            ' Report1 is private, so reflection reads it to get the request file path. Deleting
            ' that file keeps runs from leaving files behind.
            Dim rel As CRRelMgr80.CRGerenciadorRelatorios = GetType(f77DistribuicaoSalarial).GetField("Report1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
            IO.File.Delete(rel.ArquivoPedido)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub DistribuicaoSalarial_sem_folha_escolhida_recusa_com_msg_42()
        TestSession.Abre("T2A")
        Dim f As New f77DistribuicaoSalarial
        Try
            f.Show(0)
            f.txeCompet.Text = "202403"
            f.cmdGeraDistribuicao.Value = True
            ' With a competence typed but no folha chosen, generation stops. The only message
            ' recorded, as "title|text", is message 42.
            Assert.Equal({"Remuneração|" & oErr.TextoMensagem(42)}, TestSession.Mensagens.ToArray())
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77QLControle ----

    <Fact>
    Public Sub QLControle_inclui_fecha_reabre_e_exclui_exercicios()
        TestSession.Abre("T2A")
        ' The seed is a single 2019 row with Situacao 1, which the list shows as "(Fechado)".
        ' Situacao 0 shows as "(Aberto)".
        TestSession.Sql("DELETE FROM CES_QL_CONTROLE WHERE CodEmpresa='T2A'",
                        "INSERT INTO CES_QL_CONTROLE (CodEmpresa, Exercicio, Situacao) VALUES ('T2A',2019,1)")
        ' The QLControle privilege is saved and set to "LA" for this test. The Finally restores it
        ' whatever happens.
        Dim privAntes As String = D_DES.D_Priv.QLControle
        D_DES.D_Priv.QLControle = "LA"
        Dim f As New f77QLControle
        Try
            f.Show(0)
            Assert.Equal({"2019 (Fechado)"}, Itens(f.List1))

            ' Include 2020 closed.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            ' Inclui prefills the exercise with the current year, which the test then overwrites
            ' with 2020.
            Assert.Equal(CStr(Year(Today)), f.txeExercicio.Text)
            f.txeExercicio.Text = "2020"
            f.optSituacao(1).Value = True
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Equal(1, CInt(TestSession.Valor("SELECT Situacao AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='T2A' AND Exercicio=2020")))
            ' The list is rebuilt after saving, with the newest exercise first.
            Assert.Equal({"2020 (Fechado)", "2019 (Fechado)"}, Itens(f.List1))

            ' Reopen 2019 from the list, as a user who may change but not include.
            HSIS.UsrNivel = 1
            ' This runs with UsrNivel at 1. Selecting index 1 loads 2019 and its closed state into
            ' the fields before it is reopened.
            f.List1.ListIndex = 1
            Assert.Equal("2019", f.txeExercicio.Text)
            Assert.True(f.optSituacao(1).Value)
            f.optSituacao(0).Value = True
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Equal(0, CInt(TestSession.Valor("SELECT Situacao AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='T2A' AND Exercicio=2019")))
            Assert.Equal({"2020 (Fechado)", "2019 (Aberto)"}, Itens(f.List1))
            HSIS.UsrNivel = 0

            ' Delete 2020 after confirming.
            TestSession.Resposta = MsgBoxResult.Yes
            ' With Resposta set to Yes, the confirmation prompt (message 12, titled "Confirma
            ' Exclusão") is accepted, so the 2020 row is deleted.
            f.List1.ListIndex = 0
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBExclui)
            Assert.Equal({"Confirma Exclusão|" & oErr.TextoMensagem(12)}, TestSession.Mensagens.ToArray())
            ' Valor gives Null when the query returns no row, which proves the delete reached the
            ' table.
            Assert.Null(TestSession.Valor("SELECT Situacao AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='T2A' AND Exercicio=2020"))
            Assert.Equal({"2019 (Aberto)"}, Itens(f.List1))
        Finally
            D_DES.D_Priv.QLControle = privAntes
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QLControle_salvar_sem_exercicio_pede_o_exercicio()
        TestSession.Abre("T2B")
        TestSession.Sql("DELETE FROM CES_QL_CONTROLE WHERE CodEmpresa='T2B'")
        Dim f As New f77QLControle
        Try
            f.Show(0)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            ' Clearing the prefilled year makes saving fail with the "Informe o Exercício!"
            ' critique. The count check then shows that nothing was inserted.
            f.txeExercicio.Text = ""
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Equal({"crítica|Informe o Exercício!"}, TestSession.Mensagens.ToArray())
            Assert.Equal(0, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='T2B'")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77EncargosLotacao ----

    Private Shared Sub DadosEncargos()
        ' Replaces the two T2E charges used by the lotação, filial and composição tests, so every
        ' one of them sees 'INSS T2' and 'FGTS T2'.
        TestSession.Sql("DELETE FROM ENCARGOS WHERE cadCodDetAssunto LIKE 'T2E%'",
                        "INSERT INTO ENCARGOS (cadCodDetAssunto, cadDenominacao) VALUES ('T2E1','INSS T2'),('T2E2','FGTS T2')")
    End Sub

    <Fact>
    Public Sub EncargosLotacao_grava_o_encargo_escolhido_para_a_lotacao()
        TestSession.Abre("T2A")
        DadosEncargos()
        TestSession.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa='T2A'",
                        "DELETE FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='T2A'",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('T2A','01','Administração',0),('T2A','02','Vendas',0)",
                        "INSERT INTO CES_QL_LOTAC_ENCARGO (CodEmpresa, CodLotacao, CodEncargo, PercEncargo, VlrEncargo1) VALUES ('T2A','01','T2E1',0.2,0)")
        Dim f As New f77EncargosLotacao
        Try
            f.Show(0)
            ' The columns are lotação code, name, charge code, charge name, percentage to four
            ' decimals and value to two. A lotação with no charge, like 02, shows blank charge
            ' cells.
            Assert.Equal("01|Administração|T2E1|INSS T2|0,2000|0,00", Linha(f.grCot, 1, 0, 1, 2, 3, 4, 5))
            Assert.Equal("02|Vendas||||", Linha(f.grCot, 2, 0, 1, 2, 3, 4, 5))

            ' Clicking row 2 loads lotação 02 into the edit fields before a charge is chosen.
            ClicaLinha(f.grCot, 2)
            Assert.Equal("02", f.txCodLotacao.Text)
            EscolheNaLista("T2E2")
            f.cmdPLst.Value = True
            Assert.Equal("FGTS T2", f.txDenomEncargo.Text)
            ' Input uses a decimal comma. The database returns 0.080000 and 150.00, with a point
            ' and its own scale, while the grid shows 0,0800 and 150,00.
            f.txPercentual.Text = "0,08"
            f.txValorEncargo.Text = "150"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)

            Assert.Empty(TestSession.Mensagens)
            Assert.Equal("0.080000|150.00", CStr(TestSession.Valor("SELECT CONCAT(PercEncargo,'|',VlrEncargo1) AS v FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='T2A' AND CodLotacao='02' AND CodEncargo='T2E2'")))
            Assert.Equal("02|Vendas|T2E2|FGTS T2|0,0800|150,00", Linha(f.grCot, 2, 0, 1, 2, 3, 4, 5))
            ' After a successful save, the maintenance frame is disabled again.
            Assert.False(f.frManut.Enabled)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub EncargosLotacao_salvar_sem_encargo_recusa_com_msg_13()
        TestSession.Abre("T2B")
        TestSession.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa='T2B'",
                        "DELETE FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='T2B'",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('T2B','01','Administração',0)")
        Dim f As New f77EncargosLotacao
        Try
            f.Show(0)
            ' A row is selected and a percentage typed, but no charge is chosen. The save is then
            ' refused with message 13, titled "Crítica", and no row is written.
            ClicaLinha(f.grCot, 1)
            f.txPercentual.Text = "0,1"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Equal({"Crítica|" & oErr.TextoMensagem(13)}, TestSession.Mensagens.ToArray())
            Assert.Equal(0, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='T2B'")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77EncargosFilial ----

    <Fact>
    Public Sub EncargosFilial_altera_o_encargo_da_filial()
        TestSession.Abre("T2A")
        DadosEncargos()
        TestSession.Sql("DELETE FROM FILIAL WHERE filCodEmpresa='T2A'",
                        "DELETE FROM CES_QL_FILIAL_ENCARGO WHERE CodEmpresa='T2A'",
                        "INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('T2A',1,'Matriz',0),('T2A',2,'Filial Sul',0)",
                        "INSERT INTO CES_QL_FILIAL_ENCARGO (CodEmpresa, NroFilial, CodEncargo, PercEncargo, VlrEncargo1) VALUES ('T2A',2,'T2E1',0.1,0)")
        Dim f As New f77EncargosFilial
        Try
            f.Show(0)
            ' Branch 1 has no charge, so its charge cells are blank. Branch 2 shows its seeded
            ' T2E1 at 0,1000.
            Assert.Equal("1|Matriz||||", Linha(f.grCot, 1, 0, 1, 2, 3, 4, 5))
            Assert.Equal("2|Filial Sul|T2E1|INSS T2|0,1000|0,00", Linha(f.grCot, 2, 0, 1, 2, 3, 4, 5))

            ' Edit the existing charge of branch 2.
            ClicaLinha(f.grCot, 2)
            ' On this screen txCodLotacao holds the branch number, and txCodigo holds the branch's
            ' existing charge.
            Assert.Equal("2", f.txCodLotacao.Text)
            Assert.Equal("T2E1", f.txCodigo.Text)
            f.txPercentual.Text = "0,25"
            f.txValorEncargo.Text = "80,5"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)

            Assert.Empty(TestSession.Mensagens)
            Assert.Equal("0.250000|80.50", CStr(TestSession.Valor("SELECT CONCAT(PercEncargo,'|',VlrEncargo1) AS v FROM CES_QL_FILIAL_ENCARGO WHERE CodEmpresa='T2A' AND NroFilial=2 AND CodEncargo='T2E1'")))
            ' The count stays at 1, so saving updated the branch's existing row rather than adding
            ' a second one.
            Assert.Equal(1, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_FILIAL_ENCARGO WHERE CodEmpresa='T2A'")))
            Assert.Equal("2|Filial Sul|T2E1|INSS T2|0,2500|80,50", Linha(f.grCot, 2, 0, 1, 2, 3, 4, 5))

            ' Closing it leaves the lotação screen, open from the menu, alone.
            Dim lotacao As f77EncargosLotacao = AdmAvc.My.MyProject.Forms.f77EncargosLotacao
            ' This is the default instance from My.Forms. Unloading the filial screen must leave
            ' it undisposed.
            lotacao.Show(0)
            VBLibrary.VB6Methods.Unload6(f)
            Assert.False(lotacao.IsDisposed)
            VBLibrary.VB6Methods.Unload6(lotacao)
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77ComposicaoEncargos ----

    <Fact>
    Public Sub ComposicaoEncargos_inclui_e_exclui_encargo_do_tipo_de_pessoa()
        TestSession.Abre("T2A")
        DadosEncargos()
        TestSession.Sql("DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa='T2P'",
                        "INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao) VALUES ('T2P','Empregado T2')",
                        "DELETE FROM CES_QL_ENCARGOS WHERE CodEmpresa='T2A'",
                        "INSERT INTO CES_QL_ENCARGOS (CodEmpresa, TipoPessoa, CodEncargo, PercEncargo, VlrEncargo1, VlrEncargo2, VlrEncargo3) VALUES ('T2A','T2P','T2E1',0.2,0,0,0)")
        ' The default person type is saved and set to T2P so the screen lists the T2P charges. The
        ' Finally restores it.
        Dim tipoPadrao As String = HSIS.TipoPessoaPadrao
        HSIS.TipoPessoaPadrao = "T2P"
        Dim f As New f77ComposicaoEncargos
        Try
            f.Show(0)
            ' The grid columns are charge code, name, percentage and first value.
            Assert.Equal("T2E1|INSS T2|0,2000|0,00", Linha(f.grEnc, 1, 0, 1, 2, 3))

            ' Add FGTS.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            EscolheNaLista("T2E2")
            f.cmdPLst.Value = True
            Assert.Equal("FGTS T2", f.txDenom.Text)
            f.txPercentual.Text = "0,08"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Empty(TestSession.Mensagens)
            ' No value was typed for VlrEncargo1, so it is stored as 0.00 next to the 0.080000
            ' percentage.
            Assert.Equal("0.080000|0.00", CStr(TestSession.Valor("SELECT CONCAT(PercEncargo,'|',VlrEncargo1) AS v FROM CES_QL_ENCARGOS WHERE CodEmpresa='T2A' AND TipoPessoa='T2P' AND CodEncargo='T2E2'")))
            Assert.Equal("T2E2|FGTS T2|0,0800|0,00", Linha(f.grEnc, 2, 0, 1, 2, 3))
            ' The edit frame is hidden after a successful save.
            Assert.False(f.frEdicao.Visible)

            ' Delete INSS after confirming.
            TestSession.Resposta = MsgBoxResult.Yes
            ClicaLinha(f.grEnc, 1)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBExclui)
            ' This screen titles the same message 12 as "Confirmação", not "Confirma Exclusão".
            Assert.Equal({"Confirmação|" & oErr.TextoMensagem(12)}, TestSession.Mensagens.ToArray())
            ' GROUP_CONCAT over the company's rows leaves only T2E2, and the grid's first row
            ' moves up to FGTS.
            Assert.Equal("T2E2", CStr(TestSession.Valor("SELECT GROUP_CONCAT(CodEncargo) AS v FROM CES_QL_ENCARGOS WHERE CodEmpresa='T2A'")))
            Assert.Equal("T2E2|FGTS T2|0,0800|0,00", Linha(f.grEnc, 1, 0, 1, 2, 3))
        Finally
            ' Resposta goes back to Ok so that a later test's prompts are not answered Yes by
            ' leftover state.
            TestSession.Resposta = MsgBoxResult.Ok
            VBLibrary.VB6Methods.Unload6(f)
            HSIS.TipoPessoaPadrao = tipoPadrao
        End Try
    End Sub

End Class
