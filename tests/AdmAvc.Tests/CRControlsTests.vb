Imports System.IO
Imports Xunit

''' <summary>Rules of the stand-in UI parts: toolbar, pick list, selectors, factor manager, report host.</summary>
Public Class CRControlsTests

    ' ---- helpers ----

    Private Shared Function Item(bar As CRToolBar80.CRTBAR, chave As String) As ToolStripItem
        Dim faixa As ToolStrip = bar.Controls.OfType(Of ToolStrip)().First()
        Return faixa.Items("btn" & chave)
    End Function

    ''' <summary>"0" hidden, "1" enabled, "2" shown disabled, for INCLUI EDITA EXCLUI SALVA CANCELA IMPRIME SAI.</summary>
    Private Shared Function Estado(bar As CRToolBar80.CRTBAR) As String
        Dim s As String = ""
        For Each k As String In {"INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "IMPRIME", "SAI"}
            Dim it As ToolStripItem = Item(bar, k)
            s &= If(Not it.Available, "0", If(it.Enabled, "1", "2"))
        Next
        Return s
    End Function

    ''' <summary>Runs acao on the first modal window of type (or caption) nomeTipo that opens, from a timer (the modal loop keeps running timers).</summary>
    Private Shared Sub QuandoAbrir(nomeTipo As String, acao As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If (f.GetType().Name = nomeTipo OrElse f.Text = nomeTipo) AndAlso f.Visible Then
                                       t.Stop()
                                       t.Dispose()
                                       acao(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Function Achar(Of T As Control)(pai As Control) As List(Of T)
        Dim lista As New List(Of T)
        For Each c As Control In pai.Controls
            If TypeOf c Is T Then lista.Add(CType(c, T))
            lista.AddRange(Achar(Of T)(c))
        Next
        Return lista
    End Function

    Private Shared Sub Clica(f As Form, texto As String)
        Achar(Of Button)(f).First(Function(b) b.Text = texto).PerformClick()
    End Sub

    ' ---- toolbar ----

    <Fact>
    Public Sub Barra_strings_de_7_5_e_6_posicoes()
        Using bar As New CRToolBar80.CRTBAR
            bar.CR_SetBarra("1020201")
            Assert.Equal("1020211", Estado(bar))                  ' SAI is always there
            Assert.True(bar.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBInclui))
            Assert.False(bar.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBCancela))

            ' Five digits: positions 1-5; IMPRIME hidden.
            bar.CR_SetBarra("00022")
            Assert.Equal("0002201", Estado(bar))

            ' Six digits leave out the unused position 6: the last one is IMPRIME.
            bar.CR_SetBarra("102021")
            Assert.Equal("1020211", Estado(bar))
            bar.CR_SetBarra("201212")
            Assert.Equal("2012121", Estado(bar))

            bar.CR_SetBarra("0")
            Assert.Equal("0000001", Estado(bar))

            ' Single buttons, numbers and bare spellings.
            bar.CR_SetBotao(6, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            bar.CR_SetBotao(CRToolBar80.CRTB_CANCELA, CRToolBar80.CRTB_DESAB)
            Assert.Equal("0001201", Estado(bar))
            Assert.True(bar.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA))
            bar.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr3Imprimir, CRToolBar80.crEnumTBBotaoStatus.crAtivado)
            Assert.Equal("0001211", Estado(bar))
        End Using
    End Sub

    <Fact>
    Public Sub ClicaBotao_levanta_Clicado_com_a_chave_do_botao_ativo()
        Using bar As New CRToolBar80.CRTBAR
            Dim chaves As New List(Of String)
            AddHandler bar.Clicado, Sub(b As VBLibrary.VB6Button) chaves.Add(b.Key)
            bar.CR_SetBarra("2112100")
            bar.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEdita)
            bar.CR_ClicaBotao(7)                                          ' cancel
            bar.CR_ClicaBotao(CRToolBar80.crPrimeiro)                    ' reset "p/ recarga" = cancel
            bar.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)       ' shown disabled: nothing
            bar.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crToolNovo)      ' INCLUI disabled: nothing
            bar.CR_ClicaBotao(CRToolBar80.CRTB_SAI)
            Assert.Equal({"EDITA", "CANCELA", "CANCELA", "SAI"}, chaves.ToArray())

            chaves.Clear()
            bar.CR_SetBotao(CRToolBar80.tbSalva, CRToolBar80.tbHabilitado)
            bar.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA)
            bar.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC)
            bar.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SAIR)
            Assert.Equal({"SALVA", "CANCELA", "SALVA"}, chaves.ToArray())
        End Using
    End Sub

    ' ---- pick list ----

    <Fact>
    Public Sub PL_monta_o_select_com_campos_e_ordem()
        Using pl As New CRPLst80.PL
            pl.Campo1 = "CodCargo"
            pl.Campo2 = "Denominacao"
            pl.Sql = "CES_CARGO WHERE CodEmpresa='001' AND Habilitado=0"
            pl.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
            pl.SqlOrdAlfa = "ORDER BY Denominacao ASC"
            Assert.Equal("SELECT CodCargo,Denominacao FROM CES_CARGO WHERE CodEmpresa='001' AND Habilitado=0 ORDER BY Cast(Codcargo as int) ASC", pl.MontaSql())
            Assert.Equal("SELECT CodCargo,Denominacao FROM CES_CARGO WHERE CodEmpresa='001' AND Habilitado=0 ORDER BY Denominacao ASC", pl.MontaSql(True))

            ' ORDER BY is added when the caller gives only the columns.
            pl.Campo3 = "gsgDenomGrupamento"
            pl.Campo1 = "gsgCodGrupo" : pl.Campo2 = "gsgCodSubGrupo"
            pl.Sql = "GRUPAMENTO WHERE gsgCodEmpresa='001'"
            pl.SqlOrdCod = "gsgCodGrupo ASC,gsgCodSubGrupo ASC"
            Assert.Equal("SELECT gsgCodGrupo,gsgCodSubGrupo,gsgDenomGrupamento FROM GRUPAMENTO WHERE gsgCodEmpresa='001' ORDER BY gsgCodGrupo ASC,gsgCodSubGrupo ASC", pl.MontaSql())
        End Using

        ' ENCARGOS without fields lists code and name.
        Using pl As New CRPLst80.PL
            pl.Sql = "ENCARGOS"
            Assert.Equal("SELECT cadCodDetAssunto,cadDenominacao FROM ENCARGOS ORDER BY cadCodDetAssunto", pl.MontaSql())
            Assert.Equal("SELECT cadCodDetAssunto,cadDenominacao FROM ENCARGOS ORDER BY cadDenominacao", pl.MontaSql(True))
        End Using
    End Sub

    <Fact>
    Public Sub PL_Ativa_devolve_a_linha_escolhida_e_Change()
        TestSession.Abre()
        TestSession.Sql("DELETE FROM ENCARGOS WHERE cadCodDetAssunto LIKE 'TPL%'",
                        "INSERT INTO ENCARGOS (cadCodDetAssunto, cadDenominacao) VALUES ('TPL1','INSS teste'),('TPL2','FGTS teste')")
        Using pl As New CRPLst80.PL
            Dim mudancas As New List(Of String)
            AddHandler pl.Change, Sub(i As Short, st As Boolean) mudancas.Add(i & ":" & st)
            pl.DBConexao = HSIS.BDConexao
            pl.Tipo = CRPLst80.crEnumTipoPickList.crPLst_ListaDAO
            pl.Titulo = "Encargos"
            pl.Sql = "ENCARGOS WHERE cadCodDetAssunto LIKE 'TPL%'"
            pl.Campo1 = "cadCodDetAssunto" : pl.Campo2 = "cadDenominacao"
            pl.Indice = 3
            QuandoAbrir("JanelaLista", Sub(f)
                                           Dim lv As ListView = Achar(Of ListView)(f).First()
                                           lv.Items(1).Selected = True
                                           Clica(f, "OK")
                                       End Sub)
            pl.Ativa()
            Assert.Equal("TPL2", pl.Retorno1)
            Assert.Equal("FGTS teste", pl.Retorno2)

            ' Cancel: Change with False, the previous result stays.
            pl.Sql = "ENCARGOS WHERE cadCodDetAssunto LIKE 'TPL%'"
            pl.Campo1 = "cadCodDetAssunto" : pl.Campo2 = "cadDenominacao"
            QuandoAbrir("JanelaLista", Sub(f) Clica(f, "Cancelar"))
            pl.Ativa()
            Assert.Equal({"3:True", "3:False"}, mudancas.ToArray())
            Assert.Equal("TPL2", pl.Retorno1)

            ' A bad query: TrapError, no window.
            Dim erros As New List(Of String)
            AddHandler pl.TrapError, Sub(t As Short, c As Integer, d As String, o As String) erros.Add(o)
            pl.Sql = "TABELA_QUE_NAO_EXISTE"
            pl.Campo1 = "x"
            pl.Ativa()
            Assert.Single(erros)
            Assert.Equal(2, mudancas.Count)
        End Using
        TestSession.Sql("DELETE FROM ENCARGOS WHERE cadCodDetAssunto LIKE 'TPL%'")
    End Sub

    ' ---- selectors ----

    <Fact>
    Public Sub CRFILIAL_SetFilial_levanta_Resposta_e_respeita_o_perfil()
        TestSession.Abre()
        TestSession.Sql("DELETE FROM FILIAL WHERE filCodEmpresa='T01'",
                        "INSERT INTO FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado) VALUES ('T01',1,'Matriz',0),('T01',2,'Filial Dois',NULL),('T01',3,'Fechada',1)",
                        "DELETE FROM SIS_USUARIO_PERFIL WHERE CodUsuario='TFILUSR'",
                        "DELETE FROM SIS_PERFIL_FILIAL WHERE CodPerfil='TFILPRF'",
                        "INSERT INTO SIS_USUARIO_PERFIL (CodUsuario, CodPerfil) VALUES ('TFILUSR','TFILPRF')",
                        "INSERT INTO SIS_PERFIL_FILIAL (CodPerfil, CodEmpresa, NroFilial) VALUES ('TFILPRF','T01',2)")
        Using fil As New CRSelFilial80.CRFILIAL
            Dim respostas As New List(Of Boolean)
            AddHandler fil.Resposta, Sub(st As Boolean) respostas.Add(st)
            fil.CR_DBConexao = HSIS.BDConexao
            fil.CR_CodEmpresa = "T01"
            fil.CR_IncluiMsgSelecao = True
            fil.CR_Carrega()
            Assert.Empty(respostas)

            fil.CR_SetFilial(2)
            Assert.Equal({True}, respostas.ToArray())
            Assert.Equal(2S, fil.CR_NroFilial)
            Assert.Equal("Filial Dois", fil.CR_NomeFilal)

            fil.CR_SetFilial("1")
            Assert.Equal(1S, fil.CR_NroFilial)
            fil.CR_SetFilial(3)                 ' disabled branch: not in the list
            Assert.Equal(0S, fil.CR_NroFilial)
            fil.CR_ResetFilial()
            Assert.Equal({True, True, False, False}, respostas.ToArray())

            ' A restricted user sees only his profile's branches.
            fil.CR_TipoRestricao = 2
            fil.CR_UsrNivel = 1
            fil.CR_UsrNome = "tfilusr"
            fil.CR_Carrega()
            fil.CR_SetFilial(1)
            Assert.Equal(0S, fil.CR_NroFilial)
            fil.CR_SetFilial(2)
            Assert.Equal(2S, fil.CR_NroFilial)
        End Using
        TestSession.Sql("DELETE FROM FILIAL WHERE filCodEmpresa='T01'",
                        "DELETE FROM SIS_USUARIO_PERFIL WHERE CodUsuario='TFILUSR'",
                        "DELETE FROM SIS_PERFIL_FILIAL WHERE CodPerfil='TFILPRF'")
    End Sub

    <Fact>
    Public Sub CRLOT_usa_a_empresa_das_lotacoes_e_CRTPES_o_tipo_padrao()
        TestSession.Abre()
        TestSession.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa IN ('T02','T0L')",
                        "DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa='T02'",
                        "INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac) VALUES ('T02','T0L')",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('T0L','01.02','Vendas',0),('T02','09','Da propria empresa',0)",
                        "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa IN ('T8','T9')",
                        "INSERT INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao) VALUES ('T8','Estagiario'),('T9','Empregado')")
        Using lot As New CRSelLot80.CRLOT
            Dim respostas As New List(Of Boolean)
            AddHandler lot.Resposta, Sub(st As Boolean) respostas.Add(st)
            lot.CR_DBConexao = HSIS.BDConexao
            lot.CR_CodEmpresa = "T02"
            lot.CR_OrdemExibicao = CRSelLot80.crCodigo
            lot.CR_SelecaoTipo = CRSelLot80.crUnica
            lot.CR_Inicializa()
            lot.CR_SetLotacao("01.02")
            Assert.Equal("01.02", lot.CR_CodLotacao)
            Assert.Equal("Vendas", lot.CR_Denominacao)
            lot.CR_SetLotacao("09")
            Assert.Equal("", lot.CR_CodLotacao)
            Assert.Equal({True, False}, respostas.ToArray())
        End Using
        ' The pick list's built-in lotação list reads the same lotações.
        Using pl As New CRPLst80.PL
            pl.DBConexao = HSIS.BDConexao
            pl.Tipo = CRPLst80.crEnumTipoPickList.crPLstLotacao
            pl.CodEmpresa = "T02"
            Dim linhas As List(Of String()) = pl.Linhas()
            Assert.Single(linhas)
            Assert.Equal({"01.02", "Vendas"}, linhas(0))
        End Using
        Using tp As New CRTPes80.CRTPES
            Dim respostas As New List(Of Boolean)
            AddHandler tp.Resposta, Sub(st As Boolean) respostas.Add(st)
            tp.CR_DBConexao = HSIS.BDConexao
            tp.CR_CodTpPessoaDefault = "T9"
            tp.CR_IncluiMsgSelecao = True
            tp.CR_Carrega()
            Assert.Equal("T9", tp.CR_CodTipoPessoa)
            Assert.Equal("Empregado", tp.CR_Denominacao)
            tp.CR_ResetTipoPessoa()
            Assert.Equal("", tp.CR_CodTipoPessoa)
            Assert.Equal({True, False}, respostas.ToArray())
        End Using
        TestSession.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa IN ('T02','T0L')",
                        "DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa='T02'",
                        "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa IN ('T8','T9')")
    End Sub

    <Fact>
    Public Sub CRMATR_escolhe_uma_pessoa_da_empresa()
        TestSession.Abre("T03")
        TestSession.Sql("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa IN (99001,99002,99003)",
                        "INSERT INTO MATRICULA_EXTERNA (mteCodPessoa, mteCodEmpresa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso, mteUltSituacao) VALUES " &
                        "(99001,'T03',1,501,'ANA TESTE','1'),(99002,'T03',1,502,'BRUNO TESTE','1'),(99003,'T04',1,503,'OUTRA EMPRESA','1')")
        Using f As New Form, m As New CRSelMat80.CRMATR
            f.Controls.Add(m)
            f.Show()
            Dim respostas As New List(Of Boolean)
            AddHandler m.Resposta, Sub(st As Boolean) respostas.Add(st)
            CRLibMatric.MATRIC.PermiteSelecao = True
            Assert.True(CRLibMatric.CR_fStartMATRIC(m))
            Dim linhas As Integer = -1
            QuandoAbrir("Seleção de Pessoa", Sub(j)
                                                  Dim lv As ListView = Achar(Of ListView)(j).First()
                                                  linhas = lv.Items.Count
                                                  lv.Items(1).Selected = True
                                                  Clica(j, "OK")
                                              End Sub)
            Achar(Of Button)(m).First(Function(b) b.Text = "...").PerformClick()
            Assert.Equal(2, linhas)
            Assert.Equal(99002, m.CR_oCodPessoa)
            m.CR_Reset()
            Assert.Equal(0, m.CR_oCodPessoa)
            Assert.Equal({True, False}, respostas.ToArray())
        End Using
        TestSession.Sql("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa IN (99001,99002,99003)")
    End Sub

    ' ---- factor manager ----

    <Fact>
    Public Sub Fatores_busca_devolve_fator_e_grau()
        TestSession.Abre()
        TestSession.Sql("DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator='TGF'",
                        "DELETE FROM CAD_FATOR WHERE CodGrupoFator='TGF'",
                        "DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator='TGF'",
                        "INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('TGF','Grupo teste')",
                        "INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES ('TGF','F1','Escolaridade'),('TGF','F2','Experiencia')",
                        "INSERT INTO CAD_GRAU_FATOR (CodGrupoFator, CodFator, OrdemGrau, NumeroPontos, DescricaoGrau) VALUES ('TGF','F2',1,10,'Ate 1 ano'),('TGF','F2',2,25,'1 a 3 anos')")
        Dim ger As New CRFatorMgr80.CRGerenciadorFatores
        ger.CR_BDConexao = HSIS.BDConexao
        Assert.Equal(0S, ger.CR_Inicializa())
        ger.CR_CodGrupoFator = "TGF"
        Assert.Equal("Grupo teste", ger.CR_GetNomeGrupo())
        Assert.True(ger.CR_GetFator("F1"))
        Assert.Equal("Escolaridade", ger.CR_DenominacaoFator)
        Assert.False(ger.CR_GetFator("F9"))

        ger.CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.BUSCA
        QuandoAbrir("JanelaFatores", Sub(f)
                                         Dim lvs As List(Of ListView) = Achar(Of ListView)(f)
                                         Dim fatores As ListView = lvs.First(Function(l) l.Columns.Count = 2)
                                         Dim graus As ListView = lvs.First(Function(l) l.Columns.Count = 3)
                                         fatores.Items(1).Selected = True      ' F2 (its grades load)
                                         graus.Items(1).Selected = True        ' grade 2
                                         Clica(f, "OK")
                                     End Sub)
        Dim exibiu As Boolean = ger.CR_Exibe()
        Assert.Empty(TestSession.Mensagens)
        Assert.True(exibiu)
        Assert.Equal("F2", ger.CR_CodFator)
        Assert.Equal("Experiencia", ger.CR_DenominacaoFator)
        Assert.Equal(2S, ger.CR_OrdemGrau)
        Assert.Equal(25, ger.CR_NumeroPontos)
        TestSession.Sql("DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator='TGF'",
                        "DELETE FROM CAD_FATOR WHERE CodGrupoFator='TGF'",
                        "DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator='TGF'")
    End Sub

    ' ---- report host ----

    <Fact>
    Public Sub Relatorio_Action_grava_o_pedido_e_mostra()
        TestSession.Abre()
        HSIS.DiretorioRoot = "C:\AVC\"
        Dim nome As String = CR_f76MontaNomeExterno("rcccpt", False, 0)
        Assert.Equal("C:\AVC\RELATS\rcccpt.rpt", nome)
        Dim rel As New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(rel, "Cargo X Competência")
        rel.LogOnServer("AVC", "admavc", "segredo")
        rel.SelectionFormula = "{CES_CARGO.CodEmpresa} = '001'"
        rel.SetFormula("NomEmpr= 'Empresa 001'", 0)
        rel.ReportFileName = nome
        Dim antes As Integer = Application.OpenForms.Count
        Assert.True(rel.Action(1))
        Dim texto As String = File.ReadAllText(rel.ArquivoPedido)
        Assert.Contains("rcccpt.rpt", texto)
        Assert.Contains("{CES_CARGO.CodEmpresa} = '001'", texto)
        Assert.Contains("NomEmpr= 'Empresa 001'", texto)
        Assert.Contains("AVC", texto)
        Assert.DoesNotContain("segredo", texto)
        Dim janela As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        Assert.Equal(antes + 1, Application.OpenForms.Count)
        Assert.Equal("Cargo X Competência", janela.Text)
        janela.Close()
        File.Delete(rel.ArquivoPedido)

        rel.ReportFileName = ""
        Assert.False(rel.Action(1))
        Assert.NotEqual(0, rel.CodErro)
    End Sub

    ' ---- progress ----

    <Fact>
    Public Sub Progresso_mostra_e_termina()
        oProgresso.CR_Termina()                  ' safe when nothing is shown
        oProgresso.CR_iPermiteInterromper = True
        oProgresso.CR_iTituloJanela = "Teste"
        oProgresso.CR_iTituloProcesso = "Processando"
        Assert.False(oProgresso.CR_SetProgresso("Etapa 1", 40))
        Dim janela As Form = Application.OpenForms.Cast(Of Form)().First(Function(f) f.Text = "Teste")
        Clica(janela, "Cancelar")
        Assert.True(oProgresso.CR_SetProgresso("", 60))
        oProgresso.CR_Termina()
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) f.Text = "Teste")
    End Sub

End Class
