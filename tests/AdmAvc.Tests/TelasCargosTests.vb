Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Screens of the competency structure and of the job description: f77Competencia, f77PerfilEdita,
''' f77CargoDescricaoNovo and f77CargoDescricaoImprime, opened behind the licence against the private database.
''' </summary>
Public Class TelasCargosTests

    ''' <summary>
    ''' Each company code has its own data set. The competency helpers key on T1A and the job
    ''' helpers key on T1B, so one set's cleanup never removes the other set's rows.
    ''' </summary>
    Private Const EmpCompet As String = "T1A"
    Private Const EmpCargo As String = "T1B"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one. The MDI parent is
    ''' shared and is created only the first time, while Falhas starts empty for each test.
    ''' </summary>
    Public Sub New()
        If CR77LibView.FMDI Is Nothing Then CR77LibView.FMDI = New MDIDesenv()
    End Sub

    ' ---- helpers ----

    ''' <summary>Runs acao on the first visible window of type (or caption) nomeTipo, from a timer (modal loops keep running timers). Errors go to Falhas.</summary>
    Private Function QuandoAbrir(nomeTipo As String, acao As Action(Of Form)) As Timer
        ' A 50 ms timer polls for the window. Its Tick runs on the UI thread through whatever
        ' message loop is running, so it still fires while the code under test sits inside
        ' ShowDialog.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   ' A window is matched by class name or by caption. Only visible
                                   ' windows count, so a form that exists but is not yet shown is
                                   ' skipped until a later tick.
                                   If (f.GetType().Name = nomeTipo OrElse f.Text = nomeTipo) AndAlso f.Visible Then
                                       ' The timer is stopped before the action runs. The action
                                       ' may open a modal window whose loop would let Tick fire
                                       ' again and run the same action twice.
                                       t.Stop()
                                       Try
                                           acao(f)
                                       Catch ex As Exception
                                           ' Exceptions are caught and stored rather than thrown
                                           ' into the message loop of the form under test. The
                                           ' tests then assert that Falhas is empty.
                                           Falhas.Add(ex)
                                       End Try
                                       ' A modal window the action left open is closed, so the test never hangs.
                                       If Not f.IsDisposed AndAlso f.Visible AndAlso f.Modal AndAlso f.DialogResult = DialogResult.None Then
                                           ' Leaving the window open is itself a failure. The
                                           ' answer is set to No first so that any question raised
                                           ' while closing does not block.
                                           Falhas.Add(New Exception(nomeTipo & " ficou aberta"))
                                           TestSession.Resposta = MsgBoxResult.No
                                           f.Close()
                                       End If
                                       ' Only the first matching window is handled on each tick.
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        ' The timer is returned so the test can dispose it in its Finally block. If the window
        ' never appears, the timer keeps polling until it is disposed.
        Return t
    End Function

    ''' <summary>
    ''' Failures collected from timer actions, one list per test instance.
    ''' </summary>
    Private ReadOnly Falhas As New List(Of Exception)

    ''' <summary>Picks the row whose first column is codigo in the pick list window and presses OK.</summary>
    Private Shared Sub EscolheNaLista(f As Form, codigo As String)
        ' First throws when no ListView exists. Inside QuandoAbrir that exception is recorded in
        ' Falhas.
        Dim lv As ListView = Achar(Of ListView)(f).First()
        ' The row is matched on the item's Text, which is the first column. A missing code throws
        ' rather than selecting nothing.
        lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = codigo).Selected = True
        Clica(f, "OK")
    End Sub

    ''' <summary>Picks the factor fator and the grade row grau in the factor manager's window and presses OK.</summary>
    Private Shared Sub EscolheFatorEGrau(jf As Form, fator As String, grau As Integer)
        ' The factor manager's two lists are told apart by column count: two columns for the
        ' factor list and three for the grade list.
        Dim lvs As List(Of ListView) = Achar(Of ListView)(jf)
        lvs.First(Function(l) l.Columns.Count = 2).Items.Cast(Of ListViewItem)().First(Function(i) i.Text = fator).Selected = True
        ' grau is a zero-based row index, not a grade number. In the data, T1F3 has grades 1 and
        ' 2, so an index of 1 selects grade 2.
        lvs.First(Function(l) l.Columns.Count = 3).Items(grau).Selected = True
        Clica(jf, "OK")
    End Sub

    ''' <summary>The request file the report host of a form wrote at its last Action.</summary>
    Private Shared Function PedidoRelatorio(f As Form) As String
        ' The private field Report1 is read by reflection. If the field is absent, GetField
        ' returns Nothing and the next line fails.
        Dim campo As FieldInfo = f.GetType().GetField("Report1", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim rel As CRRelMgr80.CRGerenciadorRelatorios = CType(campo.GetValue(f), CRRelMgr80.CRGerenciadorRelatorios)
        ' A non-empty path proves that a request was actually written before it is read.
        Assert.NotEqual("", rel.ArquivoPedido)
        Return File.ReadAllText(rel.ArquivoPedido)
    End Function

    ''' <summary>Closes the plain preview windows the report host opened.</summary>
    Private Shared Sub FechaPreviews()
        ' The open windows are copied to a list first, because closing a form changes
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' A preview is recognised as any window that is not a VB6Form and holds a TextBox.
            If Not TypeOf f Is VBLibrary.VB6Form AndAlso f.Controls.OfType(Of TextBox)().Any() Then f.Close()
        Next
    End Sub

    Private Shared Sub Fecha(f As Form)
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            ' No answers any question that unloading raises, such as whether to save. Dispose then
            ' covers a form that unloading left alive.
            TestSession.Resposta = MsgBoxResult.No
            VBLibrary.VB6Methods.Unload6(f)
            If Not f.IsDisposed Then f.Dispose()
        End If
    End Sub

    ' ---- rows of the competency structure (company T1A; factor group T1GF) ----

    Private Shared Sub LimpaCompetencias()
        ' The link rows that name groups and factor grades are deleted before the groups, factors
        ' and grades themselves. The CES_HABILIDADE rows for T1F factors are the ones that saving
        ' in f77PerfilEdita writes.
        TestSession.Sql("DELETE FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='" & EmpCompet & "'",
                        "DELETE FROM CES_GRUPO_ATIVIDADE WHERE CodEmpresa='" & EmpCompet & "'",
                        "DELETE FROM CES_HABILIDADE WHERE CodAssunto='HABILID' AND CodDetAssunto LIKE 'T1F%'",
                        "DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator='T1GF'",
                        "DELETE FROM CAD_FATOR WHERE CodGrupoFator='T1GF'",
                        "DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator='T1GF'")
    End Sub

    Private Shared Sub CriaCompetencias()
        ' Cleaning first keeps rows left by an earlier failed run from colliding with these
        ' inserts.
        LimpaCompetencias()
        ' The data works as follows. T1F1 has only grade 2, T1F3 has grades 1 and 2, and T1F2 has
        ' no grade rows. Group G1 is linked to T1F1 at grade 2 and to T1F2 at grade 1, and G2 has
        ' no links.
        TestSession.Sql("INSERT INTO CES_GRUPO_ATIVIDADE (CodEmpresa, CodGrupo, Denominacao) VALUES ('T1A','G1','Operacional'),('T1A','G2','Gestao')",
                        "INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('T1GF','Competencias T1')",
                        "INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES ('T1GF','T1F1','Comunicacao'),('T1GF','T1F2','Lideranca'),('T1GF','T1F3','Negociacao')",
                        "INSERT INTO CAD_GRAU_FATOR (CodGrupoFator, CodFator, OrdemGrau, NumeroPontos, DescricaoGrau) VALUES ('T1GF','T1F1',2,20,'Comunica com clareza'),('T1GF','T1F3',1,10,'Negocia prazos'),('T1GF','T1F3',2,20,'Negocia contratos')",
                        "INSERT INTO CES_GRUPO_ATIV_COMPET (CodEmpresa, CodGrupo, CodGrupoFator, CodFator, OrdemGrau) VALUES ('T1A','G1','T1GF','T1F1',2),('T1A','G1','T1GF','T1F2',1)")
    End Sub

    ''' <summary>Opens f77Competencia and clicks group G1 (tab 1) and its competency group T1GF (tab 2).</summary>
    Private Shared Function AbreCompetenciaNoGrupoFator() As f77Competencia
        Dim f As New f77Competencia
        ' The screen is shown modeless, so the test keeps control after this call.
        f.Show(0)
        ' Row 0 is the header, so row 1 is G1. The group must be clicked before tab 1 is selected,
        ' because the first test shows tab 1 stays disabled until a group is clicked.
        ClicaLinha(f.grGrade, 1)
        f.SSTab1.Tab = 1
        ClicaLinha(f.Grid1, 1)
        f.SSTab1.Tab = 2
        Return f
    End Function

    ' ---- f77Competencia ----

    <Fact>
    Public Sub Competencia_navega_ate_o_fator_e_exclui_so_ele()
        TestSession.Abre(EmpCompet)
        CriaCompetencias()
        Dim f As f77Competencia = Nothing
        Try
            f = New f77Competencia
            f.Show(0)
            ' Groups are listed in code order, G1 on row 1 and G2 on row 2.
            Assert.Equal("G1", f.grGrade.TextMatrix(1, 0))
            Assert.Equal("Operacional", f.grGrade.TextMatrix(1, 1))
            Assert.Equal("G2", f.grGrade.TextMatrix(2, 0))
            Assert.False(f.SSTab1.TabEnabled(1))

            ClicaLinha(f.grGrade, 1)
            Assert.Equal("G1 - Operacional", f.TxNomeGrupoAtv(0).Text)
            Assert.True(f.SSTab1.TabEnabled(1))
            Assert.Equal("T1GF", f.Grid1.TextMatrix(1, 0))
            Assert.Equal("Competencias T1", f.Grid1.TextMatrix(1, 1))

            f.SSTab1.Tab = 1
            ClicaLinha(f.Grid1, 1)
            Assert.True(f.SSTab1.TabEnabled(2))
            ' The factor grid lists only the factors linked to G1, each with its linked grade.
            Assert.Equal({"T1F1", "Comunicacao", "2"}, {f.GridFat.TextMatrix(1, 0), f.GridFat.TextMatrix(1, 1), f.GridFat.TextMatrix(1, 2)})
            Assert.Equal({"T1F2", "Lideranca", "1"}, {f.GridFat.TextMatrix(2, 0), f.GridFat.TextMatrix(2, 1), f.GridFat.TextMatrix(2, 2)})

            f.SSTab1.Tab = 2
            ClicaLinha(f.GridFat, 1)
            ' Clicking a factor row fills the factor and grade descriptions from the factor
            ' tables.
            Assert.Equal("Comunicacao", f.TxDescFator.Text)
            Assert.Equal("Comunica com clareza", f.TxDescGrau.Text)

            ' Delete the clicked factor, confirming.
            TestSession.Resposta = MsgBoxResult.Yes
            ' Answering Yes to the confirmation deletes only the clicked factor's link. T1F2 must
            ' survive, as the second count shows.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBExclui)
            Assert.Single(TestSession.Mensagens)
            Assert.StartsWith("Confirmação|", TestSession.Mensagens(0))
            ' After the delete, the screen returns to the first tab.
            Assert.Equal(0, f.SSTab1.Tab)
            Assert.Equal(0L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='T1A' AND CodFator='T1F1'")))
            Assert.Equal(1L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='T1A' AND CodFator='T1F2'")))
        Finally
            Fecha(f)
            LimpaCompetencias()
        End Try
    End Sub

    <Fact>
    Public Sub Competencia_exclusao_respondida_Nao_nada_apaga()
        TestSession.Abre(EmpCompet)
        CriaCompetencias()
        Dim f As f77Competencia = Nothing
        Try
            f = AbreCompetenciaNoGrupoFator()
            ' With No, the single confirmation is the only message, the tab stays on 2 and both
            ' links remain.
            TestSession.Resposta = MsgBoxResult.No
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBExclui)
            Assert.Single(TestSession.Mensagens)
            Assert.Equal(2, f.SSTab1.Tab)
            Assert.Equal(2L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='T1A'")))
        Finally
            Fecha(f)
            LimpaCompetencias()
        End Try
    End Sub

    <Fact>
    Public Sub Competencia_imprime_pede_o_relatorio_rcccpt_da_empresa()
        TestSession.Abre(EmpCompet)
        CriaCompetencias()
        Dim f As f77Competencia = Nothing
        Try
            f = New f77Competencia
            f.Show(0)
            ' Printing with no group selected still writes a request, and no message is shown.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBImprime)
            Assert.Empty(TestSession.Mensagens)
            Dim pedido As String = PedidoRelatorio(f)
            Assert.Contains("RELATS\rcccpt.rpt", pedido)
            ' Both company fields of the selection formula take the logged-in company.
            Assert.Contains("Fórmula de seleção: {EMPRESA_DESCRITOR.dcrCodEmpresa} ='T1A' AND {EMPRESA_DESCRITOR.dcrCodEmpCargo}='T1A'", pedido)
            Assert.Contains("[0] NomEmpr= 'Empresa T1A'", pedido)
        Finally
            FechaPreviews()
            Fecha(f)
            LimpaCompetencias()
        End Try
    End Sub

    ' ---- f77PerfilEdita (modal, from f77Competencia INCLUI) ----

    <Fact>
    Public Sub PerfilEdita_inclui_fator_do_grupo_escolhido_no_gerenciador()
        TestSession.Abre(EmpCompet)
        CriaCompetencias()
        Dim f As f77Competencia = Nothing
        Dim vistos As New List(Of String)
        Dim t1 As Timer = Nothing, t2 As Timer = Nothing
        Try
            f = AbreCompetenciaNoGrupoFator()
            ' The second timer is created inside the first action because the factor manager only
            ' opens from within the modal f77PerfilEdita. By then the first timer has already
            ' stopped.
            t1 = QuandoAbrir("f77PerfilEdita",
                Sub(j)
                    Dim pe As f77PerfilEdita = CType(j, f77PerfilEdita)
                    ' The group and competency group come filled in from the calling screen.
                    vistos.Add(pe.lblCodGrupoAtv.Caption & "|" & pe.lblGrupoAtv.Caption & "|" & pe.lblCodGrupoFator.Caption & "|" & pe.lblGrupofator.Caption)
                    ' Factor and grade come from the factor manager: T1F3, grade 2.
                    t2 = QuandoAbrir("JanelaFatores", Sub(jf) EscolheFatorEGrau(jf, "T1F3", 1))
                    ' Setting Value to True acts as a click and opens the manager modally. t2
                    ' picks T1F3 and its second grade row.
                    pe.cmdPlst.Value = True
                    vistos.Add(pe.txCdFator.Text & "|" & pe.lblFator.Caption & "|" & pe.txGrau.Text)
                    ' Saving must close the modal window. Otherwise QuandoAbrir would add an
                    ' "ficou aberta" failure, and Falhas is asserted empty below.
                    pe.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
                End Sub)
            ' A click on the competency group leaves INCLUI disabled; Cancel enables it again on tab 2.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)
            ' INCLUI opens f77PerfilEdita modally. This call returns only after t1's action has
            ' saved and closed it, so the assertions below see its result.
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)

            ' The first entry shows the labels copied from the calling screen. The second shows
            ' the pick made in the manager.
            Assert.Equal({"G1|Operacional|T1GF|Competencias T1", "T1F3|Negociacao|2"}, vistos.ToArray())
            Assert.Empty(TestSession.Mensagens)
            Assert.Empty(Falhas)
            Assert.Equal(2, CInt(TestSession.Valor("SELECT OrdemGrau AS v FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='T1A' AND CodGrupo='G1' AND CodGrupoFator='T1GF' AND CodFator='T1F3'")))
            ' Saving also records the factor as a skill with Origem 1. LimpaCompetencias removes
            ' these rows by the T1F prefix.
            Assert.Equal("T1GF", TestSession.Valor("SELECT CodGrupoFator AS v FROM CES_HABILIDADE WHERE CodAssunto='HABILID' AND CodDetAssunto='T1F3' AND Origem=1"))
            ' Back on tab 2, the factor grid is reloaded with the new factor.
            Assert.Equal({"T1F3", "Negociacao", "2"}, {f.GridFat.TextMatrix(3, 0), f.GridFat.TextMatrix(3, 1), f.GridFat.TextMatrix(3, 2)})
        Finally
            ' t2 stays Nothing when t1 never fired, hence the checks.
            If t1 IsNot Nothing Then t1.Dispose()
            If t2 IsNot Nothing Then t2.Dispose()
            Fecha(f)
            LimpaCompetencias()
        End Try
    End Sub

    <Fact>
    Public Sub PerfilEdita_salva_sem_fator_recusa_com_a_mensagem_432()
        TestSession.Abre(EmpCompet)
        CriaCompetencias()
        ' The form is opened on its own here, so the labels the calling screen would fill are set
        ' by hand.
        Dim pe As New f77PerfilEdita
        Dim t As Timer = Nothing
        Try
            pe.Show(0)
            pe.lblCodGrupoAtv.Caption = "G1"
            pe.lblCodGrupoFator.Caption = "T1GF"
            ' A factor picked in the manager, then a selection cancelled: nothing stays picked.
            t = QuandoAbrir("JanelaFatores", Sub(jf) EscolheFatorEGrau(jf, "T1F1", 0))
            pe.cmdPlst.Value = True
            Assert.Equal("T1F1", pe.txCdFator.Text)
            ' The first timer already stopped after its match. It is disposed before t is reused
            ' so it is not left undisposed.
            t.Dispose()
            ' Cancelling a second pick clears the factor chosen before, as the next assertion
            ' shows.
            t = QuandoAbrir("JanelaFatores", Sub(jf) Clica(jf, "Cancelar"))
            pe.cmdPlst.Value = True
            Assert.Equal("", pe.txCdFator.Text)
            pe.txGrau.Text = "1"
            pe.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            ' Messages are recorded as title, then a bar, then text. Exactly one refusal is
            ' expected, and the form stays open.
            Assert.Single(TestSession.Mensagens)
            Assert.StartsWith("Crítica|", TestSession.Mensagens(0))
            Assert.False(pe.IsDisposed)
            ' The refused save inserts nothing, so only the two seeded links remain.
            Assert.Equal(2L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='T1A'")))
        Finally
            If t IsNot Nothing Then t.Dispose()
            Fecha(pe)
            LimpaCompetencias()
        End Try
    End Sub

    ' ---- rows of the jobs (company T1B) ----

    Private Shared Sub LimpaCargos()
        ' Requirement and skill rows are removed before the factor group they name. Description
        ' detail rows go before descriptions, and the job rows go last.
        TestSession.Sql("DELETE FROM CES_HABIL_CARGO WHERE CodEmpresa='" & EmpCargo & "'",
                        "DELETE FROM CES_CARGO_REQUISITO WHERE CodEmpresa='" & EmpCargo & "'",
                        "DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator='T1GC'",
                        "DELETE FROM CAD_FATOR WHERE CodGrupoFator='T1GC'",
                        "DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator='T1GC'",
                        "DELETE FROM CES_CARGO_DESCR_DET WHERE CodEmpresa='" & EmpCargo & "'",
                        "DELETE FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='" & EmpCargo & "'",
                        "DELETE FROM CES_CLASSE_CARGO WHERE CodEmpresa='" & EmpCargo & "'",
                        "DELETE FROM CES_GRUPO_ATIVIDADE WHERE CodEmpresa='" & EmpCargo & "'",
                        "DELETE FROM CES_CARGO WHERE CodEmpresa='" & EmpCargo & "'")
    End Sub

    Private Shared Sub CriaCargos()
        LimpaCargos()
        ' Job 101 has a CBO and class A in group G1. Job 102 has no CBO and no class, and neither
        ' job has a description yet.
        TestSession.Sql("INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado, CodCBO) VALUES ('T1B','101','Analista de Testes',0,'252105'),('T1B','102','Auxiliar',0,NULL)",
                        "INSERT INTO CES_GRUPO_ATIVIDADE (CodEmpresa, CodGrupo, Denominacao) VALUES ('T1B','G1','Operacional')",
                        "INSERT INTO CES_CLASSE_CARGO (CodEmpresa, CodGrupo, CodClasse, CodCargo) VALUES ('T1B','G1','A','101')")
    End Sub

    ' ---- f77CargoDescricaoNovo ----

    <Fact>
    Public Sub CargoDescricao_carrega_cargo_da_lista_e_salva_a_descricao()
        TestSession.Abre(EmpCargo)
        CriaCargos()
        Dim f As f77CargoDescricaoNovo = Nothing
        Dim t As Timer = Nothing
        ' The CBO label takes the global CBO format.
        TestSession.Sql("DELETE FROM CR_MASCARA_EDICAO WHERE NroMascara=11",
                        "INSERT INTO CR_MASCARA_EDICAO VALUES (11,'global','####-##','@@@@\-@@')")
        Try
            f = New f77CargoDescricaoNovo
            f.Show(0)
            ' Another job, described with its factors, is shown first; a requirement's frame takes its group.
            TestSession.Sql("INSERT INTO CES_CARGO_DESCRICAO (CodEmpresa, CodCargo, DataDescricao, DescrSumaria, Pontuacao, GrupoFatores) VALUES ('T1B','102','2024-01-10','Auxilia',22,'T1GX')")
            f.txCodigo.Text = "102"
            TeclaEnter(f.txCodigo)
            Assert.Equal("22", f.TxPontosEsp.Text)
            ' INCLUI on the requirements tab fills the factor group from the loaded description.
            ' Cancel then undoes the inclusion before the next step.
            f.SSTab1.Tab = 2
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            Assert.Equal("T1GX", f.txCodGrupoFatores.Text)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)
            f.SSTab1.Tab = 0
            ' The job comes from the pick list.
            t = QuandoAbrir("JanelaLista", Sub(j) EscolheNaLista(j, "101"))
            f.cmdPList(0).Value = True
            Assert.Empty(Falhas)
            Assert.Equal("101", f.txCodigo.Text)
            Assert.Equal("Analista de Testes", f.lblCargo.Caption)
            ' The stored 252105 is shown as 2521-05 through mask row 11.
            Assert.Equal("2521-05", f.lblCBO.Caption)
            Assert.Equal("A", f.lblClasse.Caption)
            Assert.Equal("G1-Operacional", f.lblGrupo.Caption)
            Assert.Equal("", f.txDescrSum.Text)
            ' Job 101 has no description, so both the factor group code and its name are empty.
            Assert.Equal("|", f.txCodGrupoFatores.Text & "|" & f.lblGrupoFatores.Caption)
            ' Tab 1 stays disabled until a description is saved.
            Assert.False(f.SSTab1.TabEnabled(1))

            ' A new description; the summary spans three 250-character pieces, the detail two segments,
            ' the second starting with a space.
            Dim sumario As String = New String("s"c, 250) & New String("u"c, 250) & "fim do sumario"
            Dim detalhe As String = New String("d"c, 250) & " segundo segmento"
            ' The digits typed in day, month, year order are stored as 15 March 2024.
            f.txeData.Text = "15032024"
            f.txDescrSum.Text = sumario
            f.txDescrReq.Text = "Superior completo (TI\Redes, d'Avila)"
            f.txDescrDet.Text = detalhe
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)

            Assert.Empty(TestSession.Mensagens)
            Assert.True(f.SSTab1.TabEnabled(1))
            Assert.False(f.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBSalva))
            ' HSIS.BDConexao.Execute reads the saved row directly with ADODB, so every column can
            ' be checked.
            Dim rs As ADODB.Recordset = HSIS.BDConexao.Execute("SELECT * FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='T1B' AND CodCargo='101'")
            Assert.False(rs.EOF)
            Assert.Equal(New Date(2024, 3, 15), CDate(rs.Fields("DataDescricao").Value))
            Assert.Equal(New String("s"c, 250), rs.Fields("DescrSumaria").Value)
            Assert.Equal("fim do sumario", rs.Fields("DescrSumaria2").Value)
            ' Quotes and backslashes are kept as typed.
            Assert.Equal("Superior completo (TI\Redes, d'Avila)", rs.Fields("DescrRequis1").Value)
            ' With no factors, the score is 0 and GrupoFatores concatenates as empty.
            Assert.Equal("0|", rs.Fields("Pontuacao").Value & "|" & rs.Fields("GrupoFatores").Value)
            Assert.Equal(2L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_CARGO_DESCR_DET WHERE CodEmpresa='T1B' AND CodCargo='101'")))
            ' The second segment keeps its leading space, so the split does not trim.
            Assert.Equal(" segundo segmento", TestSession.Valor("SELECT TextoSegmento AS v FROM CES_CARGO_DESCR_DET WHERE CodEmpresa='T1B' AND CodCargo='101' AND NroSegmento=2"))
        Finally
            If t IsNot Nothing Then t.Dispose()
            Fecha(f)
            LimpaCargos()
            TestSession.Sql("DELETE FROM CR_MASCARA_EDICAO WHERE NroMascara=11")
        End Try
    End Sub

    <Fact>
    Public Sub CargoDescricao_salva_sem_sumario_recusa_com_a_mensagem_152()
        TestSession.Abre(EmpCargo)
        CriaCargos()
        Dim f As f77CargoDescricaoNovo = Nothing
        Try
            f = New f77CargoDescricaoNovo
            f.Show(0)
            f.txCodigo.Text = "101"
            TeclaEnter(f.txCodigo)
            Assert.Equal("Analista de Testes", f.lblCargo.Caption)
            f.txDescrDet.Text = "Somente o detalhe"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Single(TestSession.Mensagens)
            Assert.StartsWith("Descrição Sumária|", TestSession.Mensagens(0))
            Assert.Equal(0L, CLng(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='T1B'")))
        Finally
            Fecha(f)
            LimpaCargos()
        End Try
    End Sub

    <Fact>
    Public Sub CargoDescricao_inclui_requisito_especifico_com_fator_do_gerenciador()
        TestSession.Abre(EmpCargo)
        CriaCargos()
        ' Factor T1C1 has grade 1 worth 10 points and grade 2 worth 30. The existing description
        ' for 101 names group T1GC and has a score of 0.
        TestSession.Sql("INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('T1GC','Fatores de cargo T1')",
                        "INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES ('T1GC','T1C1','Raciocinio')",
                        "INSERT INTO CAD_GRAU_FATOR (CodGrupoFator, CodFator, OrdemGrau, NumeroPontos, DescricaoGrau) VALUES ('T1GC','T1C1',1,10,'Basico'),('T1GC','T1C1',2,30,'Avancado')",
                        "INSERT INTO CES_CARGO_DESCRICAO (CodEmpresa, CodCargo, DataDescricao, DescrSumaria, Pontuacao, GrupoFatores) VALUES ('T1B','101','2024-03-15','Resumo',0,'T1GC')")
        Dim f As f77CargoDescricaoNovo = Nothing
        Dim t As Timer = Nothing
        Try
            f = New f77CargoDescricaoNovo
            f.Show(0)
            f.txCodigo.Text = "101"
            TeclaEnter(f.txCodigo)
            Assert.Equal("Resumo", f.txDescrSum.Text)
            f.SSTab1.Tab = 2
            Assert.Equal("T1GC", f.txCodGrupoFatores.Text)
            Assert.Equal("Fatores de cargo T1", f.lblGrupoFatores.Caption)

            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBInclui)
            Assert.True(f.frEdicao.Visible)
            ' Index 1 selects the second grade row, which is grade 2 with 30 points.
            t = QuandoAbrir("JanelaFatores", Sub(jf) EscolheFatorEGrau(jf, "T1C1", 1))
            f.cmdBuscaFator.Value = True
            Assert.Empty(Falhas)
            Assert.Equal({"T1C1", "Raciocinio", "2", "30"}, {f.txFator.Text, f.txDescFator.Text, f.txNroGrau.Text, f.txPontosGrau.Text})
            f.txPeso.Text = "50"
            f.TxGapAceito.Text = "1"
            ' Option 0 is saved as Exigivel 1 and shown as S in the grid.
            f.optExige(0).Value = True
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)

            Assert.Empty(TestSession.Mensagens)
            ' The first nine columns of the new row are read back.
            Dim linha As String() = Enumerable.Range(0, 9).Select(Function(c) f.GridEspecificas.TextMatrix(1, c)).ToArray()
            Assert.Equal({"T1GC", "Fatores de cargo T1", "T1C1", "Raciocinio", "1", "2", "50", "30", "S"}, linha)
            ' The asserted 15 equals the 30 grade points times a weight of 50 out of 100. It is
            ' written both to the field and to the description's Pontuacao.
            Assert.Equal("15", f.TxPontosEsp.Text)
            Assert.Equal(50D, CDec(TestSession.Valor("SELECT PesoFator AS v FROM CES_CARGO_REQUISITO WHERE CodEmpresa='T1B' AND CodCargo='101' AND CodGrupoFator='T1GC' AND CodFator='T1C1' AND NroGrau=2 AND Exigivel=1")))
            Assert.Equal(15, CInt(TestSession.Valor("SELECT Pontuacao AS v FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='T1B' AND CodCargo='101'")))
            ' Saving a requirement also records the factor as a job skill with Origem 1.
            Assert.Equal(1, CInt(TestSession.Valor("SELECT Origem AS v FROM CES_HABIL_CARGO WHERE CodEmpresa='T1B' AND CodCargo='101' AND CodHabilConhecimento='T1C1'")))

            ' A double-click on the row opens it for edit; the new weight is saved.
            ClicaLinha(f.GridEspecificas, 1, True)
            Assert.True(f.frEdicao.Visible)
            Assert.Equal("Edição", f.frEdicao.Caption)
            f.txPeso.Text = "80"
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
            Assert.Empty(TestSession.Mensagens)
            ' Editing updates the existing requirement instead of adding another, since the query
            ' filters only by factor.
            Assert.Equal(80D, CDec(TestSession.Valor("SELECT PesoFator AS v FROM CES_CARGO_REQUISITO WHERE CodEmpresa='T1B' AND CodCargo='101' AND CodFator='T1C1'")))
        Finally
            If t IsNot Nothing Then t.Dispose()
            Fecha(f)
            LimpaCargos()
        End Try
    End Sub

    ' ---- f77CargoDescricaoImprime (from f77CargoDescricaoNovo IMPRIME) ----

    <Fact>
    Public Sub CargoDescricaoImprime_imprime_a_descricao_do_cargo_corrente()
        TestSession.Abre(EmpCargo)
        CriaCargos()
        ' The print screen works from this shared job code. It is saved here and restored in
        ' Finally so later tests start from the same value.
        Dim codAntes As String = D_DES.D_crgCodCargo
        Dim f As f77CargoDescricaoNovo = Nothing
        Dim imp As f77CargoDescricaoImprime = Nothing
        TestSession.Sql("DELETE FROM CR_MASCARA_EDICAO WHERE NroMascara=11",
                        "INSERT INTO CR_MASCARA_EDICAO VALUES (11,'global','####-##','@@@@\-@@  ')")
        Try
            f = New f77CargoDescricaoNovo
            f.Show(0)
            f.txCodigo.Text = "101"
            TeclaEnter(f.txCodigo)
            f.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBImprime)
            ' IMPRIME opens the print screen modeless, so exactly one instance must now be open.
            imp = Application.OpenForms.OfType(Of f77CargoDescricaoImprime)().Single()
            ' Option 1 is enabled because a job is loaded on the calling screen.
            Assert.True(imp.optOpc(1).Enabled)

            imp.optOpc(1).Value = True
            imp.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBImprime)
            Assert.Empty(TestSession.Mensagens)
            Dim pedido As String = PedidoRelatorio(imp)
            Assert.Contains("RELATS\rcdscg.rpt", pedido)
            ' The selection formula takes both the company and job 101 from the description
            ' screen.
            Assert.Contains("Fórmula de seleção: {CES_CARGO.CodEmpresa} = 'T1B' and {CES_CARGO.CodCargo} = '101'", pedido)
            Assert.Contains("[1] NomEmpr= 'Empresa T1B'", pedido)
            Assert.Contains("[2] CodEmpLocal= 'T1B'", pedido)
            ' The CBO mask the description screen read, in the report's notation.
            Assert.Contains("[0] maskImpCBO= 'XXXX-XX'", pedido)
        Finally
            ' Previews are closed first, then the print screen, then the screen that opened it.
            ' After that the global code and the mask row are restored.
            FechaPreviews()
            Fecha(imp)
            Fecha(f)
            D_DES.D_crgCodCargo = codAntes
            TestSession.Sql("DELETE FROM CR_MASCARA_EDICAO WHERE NroMascara=11")
            LimpaCargos()
        End Try
    End Sub

End Class
