Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Screens of the organogram and of the vacancy table: f76Organograma, f77QuadroVagas,
''' f77GeracaoQuadroVagas and f77QuadroVagaImp. Each opens behind the licence
''' with the session of TestSession and rows of its own companies (T4A, T4B, T4C).
''' </summary>
Public Class TelasVagasTests

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so this runs before every test; the
    ''' main window is created only if none exists yet.
    ''' </summary>
    Public Sub New()
        If CR77LibView.FMDI Is Nothing Then CR77LibView.FMDI = New MDIDesenv()
    End Sub

    ' ---- helpers ----

    ''' <summary>Picks the first row of the pick list window that the action opens.</summary>
    Private Shared Sub EscolheNaLista(abre As Action)
        ' The answer is registered before the action runs, so the JanelaLista window opened by the
        ' action gets its first item selected and OK clicked. An empty list would make Items(0)
        ' throw.
        QuandoAbrir("JanelaLista", Sub(j)
                                       Achar(Of ListView)(j).First().Items(0).Selected = True
                                       Achar(Of Button)(j).First(Function(b) b.Text = "OK").PerformClick()
                                   End Sub)
        abre()
    End Sub

    Private Shared Sub FechaJanela(titulo As String)
        ' ToList takes a snapshot, because Dispose removes forms from OpenForms during the loop. A
        ' form matches by caption or by type name, so callers may pass either one.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Text = titulo OrElse f.GetType().Name = titulo Then f.Dispose()
        Next
    End Sub

    ''' <summary>A company with filial 1, lotações T4L1 (top) and T4L2 (under T4L1), cargo T4C1 and person type T4; its vacancies and people removed.</summary>
    Private Shared Sub Empresa(emp As String)
        ' Rows are deleted children first: occupations before vacancies, and the person tables
        ' before MATRICULA_EXTERNA, whose rows the subqueries need to find those people. T4L2's
        ' parent is T4L1, which gives the organogram tree two levels.
        TestSession.Sql("DELETE FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='" & emp & "'",
                        "DELETE FROM CES_QL_VAGA WHERE CodEmpresa='" & emp & "'",
                        "DELETE FROM CES_QL_PLANEJADO WHERE CodEmpresa='" & emp & "'",
                        "DELETE FROM CES_QL_EXISTENTE WHERE CodEmpresa='" & emp & "'",
                        "DELETE FROM FILIAL WHERE filCodEmpresa='" & emp & "'",
                        "DELETE FROM LOTACAO WHERE lotCodEmpresa='" & emp & "'",
                        "DELETE FROM CES_CARGO WHERE CodEmpresa='" & emp & "'",
                        "DELETE FROM PESSOA_PESS WHERE pesCodPessoa IN (SELECT mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa='" & emp & "')",
                        "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa IN (SELECT mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa='" & emp & "')",
                        "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa IN (SELECT mteCodPessoa FROM MATRICULA_EXTERNA WHERE mteCodEmpresa='" & emp & "')",
                        "DELETE FROM MATRICULA_EXTERNA WHERE mteCodEmpresa='" & emp & "'",
                        "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa='T4'",
                        "INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao) VALUES ('T4','Empregado T4')",
                        "INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('" & emp & "',1,'Matriz T4',0)",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado, lotCodLotacaoPai) VALUES " &
                        "('" & emp & "','T4L1','Diretoria',0,NULL),('" & emp & "','T4L2','Vendas',0,'T4L1')",
                        "INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('" & emp & "','T4C1','Analista',0)")
    End Sub

    ''' <summary>An employee of the company: filial 1, lotação T4L1, cargo T4C1, type T4.</summary>
    Private Shared Sub Pessoa(emp As String, cod As Integer, matr As Integer, nome As String, inicio As String, Optional rescisao As String = "NULL")
        ' Each employee takes four rows. rescisao is put into the SQL as written, so a caller
        ' passes a quoted date like "'2023-12-31'" or leaves the NULL literal.
        TestSession.Sql("INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES (" & cod & ",'" & emp & "',1," & matr & ",'" & nome & "','1')",
                        "INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso) VALUES (" & cod & ",'T4','" & nome & "')",
                        "INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuDtInicioContrato, pfuCodLotacao) VALUES (" & cod & ",'" & inicio & "','T4L1')",
                        "INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffCodCargo, pffDtRescisao) VALUES (" & cod & ",'T4C1'," & rescisao & ")")
    End Sub

    ''' <summary>The occupant's matrícula typed in the vacancy's selector, then Enter.</summary>
    Private Shared Sub DigitaOcupante(f As f77QuadroVagas, matricula As String)
        ' The first TextBox inside the CRMATR1 control is the matrícula field.
        Dim caixa As TextBox = Achar(Of TextBox)(f.CRMATR1).First()
        caixa.Text = matricula
        ' OnKeyDown is protected, so it is invoked by reflection to deliver Enter, which makes the
        ' selector look up the typed matrícula.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(caixa, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ' ---- f76Organograma ----

    <Fact>
    Public Sub Organograma_monta_a_arvore_e_o_clique_mostra_o_quadro_da_lotacao()
        TestSession.Abre("T4A")
        Empresa("T4A")
        ' Only T4L2 gets a responsible person (CARLA), a plan of 3 and an existing count of 2.
        ' T4L1 has neither.
        TestSession.Sql("DELETE FROM LOTACAO_RESPONSAVEL WHERE ltrCodLotacao IN ('T4L1','T4L2')",
                        "DELETE FROM PESSOA_PESS WHERE pesCodPessoa=940401",
                        "INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso) VALUES (940401,'T4','CARLA RESPONSAVEL')",
                        "INSERT INTO LOTACAO_RESPONSAVEL (ltrNroFilial, ltrCodLotacao, ltrCodPessoa) VALUES (1,'T4L2',940401)",
                        "INSERT INTO CES_QL_PLANEJADO (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo, Quantidade) VALUES (202403,'T4A',1,'T4A','T4L2','T4','T4A','T4C1',3)",
                        "INSERT INTO CES_QL_EXISTENTE (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo, Quantidade) VALUES (202403,'T4A',1,'T4A','T4L2','T4','T4A','T4C1',2)")
        ' A second filial, outside the profile of the user, who is restricted to his profiles' branches.
        TestSession.Sql("INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('T4A',2,'Sul T4',0)",
                        "DELETE FROM SIS_USUARIO_PERFIL WHERE CodUsuario='T4USR'",
                        "DELETE FROM SIS_PERFIL_FILIAL WHERE CodPerfil='T4PRF'",
                        "INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('T4USR','T4PRF')",
                        "INSERT INTO SIS_PERFIL_FILIAL (CodPerfil, CodEmpresa, NroFilial) VALUES ('T4PRF','T4A',1)")
        ' User T4USR at level 1 with restriction type 2 sees only the filiais of his profile,
        ' T4PRF, which includes filial 1 only. The restriction type is reset in Finally.
        HSIS.UsrNome = "T4USR"
        HSIS.UsrNivel = 1
        oModObj.CR_TipoRestricao = 2
        Dim f As New f76Organograma
        Try
            f.Show(0)
            ' The planned competências are listed; a click takes one.
            Assert.Equal("2024/03 - (3)", f.List1.List(0))
            f.List1.ListIndex = 0
            Assert.True(f.cmdBusca.Enabled)

            ' Choosing the filial loads the tree.
            Dim combo As ComboBox = Achar(Of ComboBox)(f.CRFILIAL1).First()
            ' The combo lacks "Sul T4", because filial 2 is outside the user's profile.
            Assert.DoesNotContain(combo.Items.Cast(Of Object)(), Function(i) i.ToString().Contains("Sul T4"))
            ' The index is found by text, and selecting it loads the tree.
            combo.SelectedIndex = Enumerable.Range(0, combo.Items.Count).First(Function(i) combo.Items(i).ToString() = "Matriz T4")
            ' Node keys are "Root" and "F" followed by the lotação code.
            Dim raiz As VBLibrary.VB6Node = f.TVOrg.Nodes("Root")
            Dim l1 As VBLibrary.VB6Node = f.TVOrg.Nodes("FT4L1")
            Dim l2 As VBLibrary.VB6Node = f.TVOrg.Nodes("FT4L2")
            ' There are three nodes: the root and the two lotações, with T4L2 under T4L1 as set by
            ' lotCodLotacaoPai.
            Assert.Equal(3, f.TVOrg.Nodes.Count)
            Assert.Same(raiz, l1.Parent)
            Assert.Same(l1, l2.Parent)
            Assert.Equal("T4L2-Vendas", l2.Text)
            Assert.Equal(Drawing.Color.Blue, l2.ForeColor)        ' has a plan
            Assert.Equal(Drawing.Color.Silver, l1.ForeColor)      ' nothing planned

            ' A click on the planned lotação shows its data.
            f.TVOrg.SelectedNode = l2
            Assert.Equal("T4L2-Vendas", f.lblLotacao.Caption)
            Assert.Equal("CARLA RESPONSAVEL", f.lblResponsavel.Caption)
            Assert.Equal("3", f.lblQLPlanejado.Caption)
            Assert.Equal("2", f.lblQLExistente.Caption)

            ' A silver node shows nothing.
            f.TVOrg.SelectedNode = l1
            ' Selecting a silver node clears the labels instead of showing the lotação's data.
            Assert.Equal("", f.lblLotacao.Caption)
            Assert.Equal("", f.lblQLPlanejado.Caption)

            ' A click hides the info box; the next lotação shown brings it back.
            ClicaControle(f.picDados)
            Assert.False(f.picDados.Visible)
            f.TVOrg.SelectedNode = l2
            Assert.True(f.picDados.Visible)
            Assert.Equal("3", f.lblQLPlanejado.Caption)
            Assert.Empty(TestSession.Mensagens)
        Finally
            oModObj.CR_TipoRestricao = 0
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77QuadroVagas ----

    <Fact>
    Public Sub QuadroVagas_lista_inclui_edita_exclui_e_abre_a_impressao()
        TestSession.Abre("T4A")
        Empresa("T4A")
        ' Leftovers of the two people from earlier runs are removed before they are inserted
        ' again.
        TestSession.Sql("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa IN (940402,940403)",
                        "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa IN (940402,940403)")
        Pessoa("T4A", 940402, 5001, "ANA OCUPANTE", "2020-01-01")
        Pessoa("T4A", 940403, 5002, "BETO SUCESSOR", "2020-01-01")
        ' Vacancy 1 has situation 2, which the edit frame shows as rejected. It is occupied, and
        ' ANA (940402) is both its requisitante and its occupant since 202401.
        TestSession.Sql("INSERT INTO CES_QL_VAGA (CodEmpresa, NroVaga, CodEmpLotacao, CodLotacao, TipoPessoa, CodEmpCargo, CodCargo, NroFilial, CompetenciaCriacao, DataCriacao, Desabilitada, CompetDesabilitacao, Situacao, Ocupada, CodAprovador, CodRequisitante) " &
                        "VALUES ('T4A',1,'T4A','T4L1','T4','T4A','T4C1',1,202401,'2024-01-01',0,0,2,1,0,940402)",
                        "INSERT INTO CES_QL_VAGA_OCUPACAO (CodEmpresa, NroVaga, Competencia, CodPessoa, DataOcupacao) VALUES ('T4A',1,202401,940402,'2024-01-01')")
        Dim f As New f77QuadroVagas
        ' The privilege string is saved here and restored in Finally, because it is changed later
        ' for the restricted user.
        Dim privAntes As String = D_DES.D_Priv.QuadroVagas
        Try
            ' Opening lists the vacancies with their occupants.
            f.Show(0)
            With f.grQdrVag
                Assert.Equal("1-Matriz T4", .TextMatrix(1, 0))
                Assert.Equal("T4L1-Diretoria", .TextMatrix(1, 1))
                Assert.Equal("T4-Empregado T4", .TextMatrix(1, 2))
                Assert.Equal("T4C1-Analista", .TextMatrix(1, 3))
                Assert.Equal("1", .TextMatrix(1, 4))
                Assert.Equal("S", .TextMatrix(1, 5))
                Assert.Equal("N", .TextMatrix(1, 6))
                Assert.Equal("5001-ANA OCUPANTE", .TextMatrix(1, 7))          ' "Exibe Somente Ocupante Atual" starts checked
                ' Row 2 is empty; no second vacancy exists yet.
                Assert.Equal("", .TextMatrix(2, 4))
            End With

            ' Filters: filial, tipo, lotação and cargo (pick lists), then Busca.
            f.cbFilial.ListIndex = Enumerable.Range(0, f.cbFilial.ListCount).First(Function(i) f.cbFilial.ItemData(i) = 1)
            f.chkFilial.Value = 1
            f.cbTpPess.ListIndex = Enumerable.Range(0, f.cbTpPess.ListCount).First(Function(i) f.cbTpPess.List(i) = "T4-Empregado T4")
            f.chkTpPessoa.Value = 1
            EscolheNaLista(Sub() f.cmdPList(0).Value = True)
            Assert.Equal("T4L1", f.txLotac.Text)
            f.chkLotacao.Value = 1
            EscolheNaLista(Sub() f.cmdPList(1).Value = True)
            Assert.Equal("T4C1", f.txCodCargo.Text)
            f.chkCargo.Value = 1
            ' The competência filter set here, 202403, becomes the creation competência of
            ' vacancies included later.
            f.txeCompet.Text = "202403"
            f.cmdBusca.Value = True
            Assert.Equal("1", f.grQdrVag.TextMatrix(1, 4))
            ' The rejected vacancy 1 is viewed and left.
            ClicaLinha(f.grQdrVag, 1)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEdita)
            Assert.Equal(1S, f.chkReprovada.Value)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)

            ' Include: a new number, the filters' position, saved approved.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            Assert.True(f.frEdicao.Visible)
            ' The new number is the next one after the existing vacancy 1.
            Assert.Equal("2", f.txNroVaga.Text)
            Assert.Equal(0S, f.chkReprovada.Value)
            f.txDescricao.Text = "Vaga nova"
            f.chkAprovada.Value = 1
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Empty(TestSession.Mensagens)
            Assert.False(f.frEdicao.Visible)
            ' The saved row takes filial 1, lotação T4L1, type T4 and cargo T4C1 from the filters,
            ' competência 202403, situation 1 (approved), not occupied, not disabled, and today's
            ' creation date.
            Assert.Equal("1|T4A|T4L1|T4|T4A|T4C1|202403|1|0|0|Vaga nova|" & Format(Today, "yyyy-MM-dd"),
                         TestSession.Valor("SELECT CONCAT_WS('|',NroFilial,CodEmpLotacao,CodLotacao,TipoPessoa,CodEmpCargo,CodCargo,CompetenciaCriacao,Situacao,Ocupada,Desabilitada,Descricao1Vaga,DataCriacao) AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4A' AND NroVaga=2"))
            Assert.Equal("2", f.grQdrVag.TextMatrix(2, 4))
            Assert.Equal("", f.grQdrVag.TextMatrix(2, 7))

            ' Edit the new row: the frame shows it, a change and an occupant typed by matrícula are saved.
            ClicaLinha(f.grQdrVag, 2)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEdita)
            Assert.True(f.frEdicao.Visible)
            Assert.Equal("Vaga nova", f.txDescricao.Text)
            Assert.Equal(1S, f.chkAprovada.Value)
            f.txObservacao.Text = "Urgente"
            ' 5001 is ANA's matrícula. The date is typed as ddMMyyyy, so "05032024" is stored as
            ' 2024-03-05.
            DigitaOcupante(f, "5001")
            f.txeDataOcupacao.Text = "05032024"
            ' A click on another row while the frame is open leaves the vacancy being edited.
            ClicaLinha(f.grQdrVag, 1)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Empty(TestSession.Mensagens)
            Assert.Equal("Vaga nova|Urgente|1|1|T4L1|T4C1|202403|" & Format(Today, "yyyy-MM-dd"),
                         TestSession.Valor("SELECT CONCAT_WS('|',Descricao1Vaga,Observacao1,Situacao,NroFilial,CodLotacao,CodCargo,CompetenciaCriacao,DataCriacao) AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4A' AND NroVaga=2"))
            ' The occupation row holds vacancy 2, competência 202403, ANA's code and the typed
            ' date.
            Assert.Equal("2:202403:940402:2024-03-05", TestSession.Valor("SELECT CONCAT_WS(':',NroVaga,Competencia,CodPessoa,DataOcupacao) AS v FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='T4A' AND NroVaga=2"))

            ' Delete it, confirmed: its occupation goes with it.
            TestSession.Resposta = MsgBoxResult.Yes
            ClicaLinha(f.grQdrVag, 2)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBExclui)
            Assert.Single(TestSession.Mensagens)
            Assert.StartsWith("Confirmação|", TestSession.Mensagens(0))
            Assert.Equal(0L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4A' AND NroVaga=2")))
            Assert.Equal(0L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='T4A' AND NroVaga=2")))
            Assert.Equal("", f.grQdrVag.TextMatrix(2, 4))

            ' With no competência in the filter a new vacancy counts from the month it is created.
            f.txeCompet.Text = ""
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            f.txDescricao.Text = "Vaga sem competência"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            ' txNroVaga still holds the number just saved, so it is used to find the row.
            Assert.Equal(Format(Today, "yyyyMM"), TestSession.Valor("SELECT CompetenciaCriacao AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4A' AND NroVaga=" & f.txNroVaga.Text).ToString())

            ' Print opens the vacancy report screen.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBImprime)
            Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(x) TypeOf x Is f77QuadroVagaImp AndAlso x.Visible)

            ' A user who may alter but not include edits vacancy 1: the frame shows its occupant
            ' and requisitante, and a new occupation date is saved.
            FechaJanela("f77QuadroVagaImp")
            VBLibrary.VB6Methods.Unload6(f)
            HSIS.UsrNivel = 1
            D_DES.D_Priv.QuadroVagas = "LA"
            ' Messages are cleared so that the Empty checks below see only what the reopened form
            ' produces.
            TestSession.Mensagens.Clear()
            f = New f77QuadroVagas
            f.Show(0)
            ClicaLinha(f.grQdrVag, 1)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEdita)
            ' CRMATR1 holds the occupant and CRMATR3 the requisitante; both come from the seeded
            ' vacancy and are ANA.
            Assert.Equal({940402, 940402}, {f.CRMATR1.CR_oCodPessoa, f.CRMATR3.CR_oCodPessoa})
            Assert.Contains("ANA OCUPANTE", Achar(Of Label)(f.CRMATR1).Select(Function(l) l.Text))
            f.txeDataOcupacao.Text = "15012024"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Empty(TestSession.Mensagens)
            ' The new date for the existing occupant is saved as 2024-01-15.
            Assert.Equal("2024-01-15", Format(TestSession.Valor("SELECT DataOcupacao AS v FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='T4A' AND NroVaga=1"), "yyyy-MM-dd"))

            ' A new occupant counts from the month of its own date; the previous one keeps its competência.
            ClicaLinha(f.grQdrVag, 1)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEdita)
            DigitaOcupante(f, "5002")
            f.txeDataOcupacao.Text = "01032024"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Empty(TestSession.Mensagens)
            ' The old occupation stays at 202401 for ANA, and BETO's occupation is stored under
            ' 202403, the month of the date typed for him.
            Assert.Equal("202401:940402;202403:940403", TestSession.Valor("SELECT GROUP_CONCAT(CONCAT(Competencia,':',CodPessoa) ORDER BY Competencia SEPARATOR ';') AS v FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='T4A' AND NroVaga=1"))
        Finally
            D_DES.D_Priv.QuadroVagas = privAntes
            FechaJanela("f77QuadroVagaImp")
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    <Fact>
    Public Sub QuadroVagas_inclusao_sem_filtros_e_recusada()
        TestSession.Abre("T4A")
        Empresa("T4A")
        Dim f As New f77QuadroVagas
        Try
            f.Show(0)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            ' With no filter set, include is refused with message 577 under the title "Critica",
            ' and nothing is written.
            Assert.Equal({"Critica|" & CR77Lib.oErr.TextoMensagem(577)}, TestSession.Mensagens.ToArray())
            Assert.False(f.frEdicao.Visible)
            Assert.Equal(0L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4A'")))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77GeracaoQuadroVagas ----

    <Fact>
    Public Sub GeracaoQuadroVagas_gera_uma_vaga_ocupada_por_colaborador()
        TestSession.Abre("T4B")
        Empresa("T4B")
        Pessoa("T4B", 940411, 6001, "BIA PRIMEIRA", "2020-01-01")
        Pessoa("T4B", 940412, 6002, "CAIO SEGUNDO", "2021-06-01")
        ' The third person was dismissed on 2023-12-31, before 202403, and gets no vacancy.
        Pessoa("T4B", 940413, 6003, "DANI DESLIGADA", "2019-01-01", "'2023-12-31'")
        ' An old table of the company, to be replaced; nothing of its vacancy passes to the new ones.
        TestSession.Sql("INSERT INTO CES_QL_VAGA (CodEmpresa, NroVaga, CodEmpLotacao, CodLotacao, TipoPessoa, CodEmpCargo, CodCargo, NroFilial, CompetenciaCriacao, Situacao, Ocupada, Descricao1Vaga, Observacao1, CodRequisitante, CompetDesabilitacao, DataDesabilitacao) " &
                        "VALUES ('T4B',7,'T4B','T4L1','T4','T4B','T4C1',1,202001,1,0,'Analista antigo','Obs antiga',7702,202312,'2023-12-31')")
        Dim f As New f77GeracaoQuadroVagas
        Try
            f.Show(0)
            ' opAbrang_001 selects the chosen company.
            f.opAbrang_001.Value = True                      ' Empresa Selecionada
            Assert.False(f.opAbrang(0).Value)               ' never "Geral (Todas as Empresas)" here
            f.txeCompet.Text = "202403"
            f.lstTpPess.Selected(Enumerable.Range(0, f.lstTpPess.ListCount).First(Function(i) f.lstTpPess.List(i) = "T4 - Empregado T4")) = True
            ' Resposta Yes answers the question about overwriting the existing table.
            TestSession.Resposta = MsgBoxResult.Yes
            f.cmdGeraQL.Value = True

            Assert.Equal({"Confirmação|Já existe um quadro de vagas! Sobrepõe o quadro atual pela nova geração?"}, TestSession.Mensagens.ToArray())
            ' There are two vacancies, numbered from 1, one for each active employee. Each has
            ' competência 202403, a creation date of 2024-03-01, situation 1 and is occupied. The
            ' old vacancy 7 is gone.
            Assert.Equal("1:1:T4B:T4L1:T4:T4B:T4C1:202403:2024-03-01:1:1:0,2:1:T4B:T4L1:T4:T4B:T4C1:202403:2024-03-01:1:1:0",
                         TestSession.Valor("SELECT GROUP_CONCAT(CONCAT_WS(':',NroVaga,NroFilial,CodEmpLotacao,CodLotacao,TipoPessoa,CodEmpCargo,CodCargo,CompetenciaCriacao,DataCriacao,Situacao,Ocupada,Desabilitada) ORDER BY NroVaga) AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4B'"))
            ' Across the new rows, description and observation are empty, requisitante and
            ' disabling competência are 0, and there is no disabling date, so nothing of vacancy 7
            ' carries over.
            Assert.Equal("::0:0:-", TestSession.Valor("SELECT CONCAT_WS(':',MAX(Descricao1Vaga),MAX(Observacao1),MAX(CodRequisitante),MAX(CompetDesabilitacao),IFNULL(MAX(DataDesabilitacao),'-')) AS v FROM CES_QL_VAGA WHERE CodEmpresa='T4B'"))
            ' Vacancy 1 goes to BIA and vacancy 2 to CAIO, each occupied from 2024-03-01.
            Assert.Equal("1:202403:940411:2024-03-01,2:202403:940412:2024-03-01",
                         TestSession.Valor("SELECT GROUP_CONCAT(CONCAT_WS(':',NroVaga,Competencia,CodPessoa,DataOcupacao) ORDER BY NroVaga) AS v FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='T4B'"))
        Finally
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

    ' ---- f77QuadroVagaImp ----

    <Fact>
    Public Sub QuadroVagaImp_imprime_grava_o_pedido_do_relatorio()
        TestSession.Abre("T4C")
        Empresa("T4C")
        Dim f As New f77QuadroVagaImp
        Try
            f.Show(0)
            ' Each list entry reads company code, filial number padded to four digits, then filial
            ' name.
            Assert.Equal("T4C - 0001 - Matriz T4", f.lstFilial.List(0))
            f.lstFilial.Selected(0) = True
            ' Open vacancies only becomes Ocupada = 0 in the formula and the subtitle "(Somente
            ' Livres)". The analytic option becomes parameter [5].
            f.chkVagasAbertas.Value = 1
            f.chkAnaliticoMA.Value = 1
            f.mskCompet.Text = "202403"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBImprime)
            Assert.Empty(TestSession.Mensagens)

            ' Report1 is private, so it is read by reflection to find the request file that the
            ' print produced.
            Dim rel As CRRelMgr80.CRGerenciadorRelatorios = f.GetType().GetField("Report1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
            Dim pedido As String = File.ReadAllText(rel.ArquivoPedido)
            Assert.Contains("rcquva.rpt", pedido)
            Assert.Contains("{CES_QL_VAGA.CodEmpresa} = 'T4C'  AND {CES_QL_VAGA.Ocupada} = 0  AND (({CES_QL_VAGA.CodEmpresa} = 'T4C' AND {CES_QL_VAGA.NroFilial} = 1))", pedido)
            ' For competência 202403, a vacancy qualifies when it was created by then and is
            ' either not disabled or disabled after 202403.
            Assert.Contains("AND {CES_QL_VAGA.CompetenciaCriacao} <= 202403 AND ({CES_QL_VAGA.CompetDesabilitacao} = 0 OR {CES_QL_VAGA.CompetDesabilitacao} > 202403)", pedido)
            Assert.Contains("[5] Analitico= 1", pedido)
            Assert.Contains("[8] SubTitulo= '(Somente Livres)'", pedido)
        Finally
            ' The report window is closed by its caption before the form is unloaded.
            FechaJanela("Relação de Quadro de Vagas")
            VBLibrary.VB6Methods.Unload6(f)
        End Try
    End Sub

End Class
