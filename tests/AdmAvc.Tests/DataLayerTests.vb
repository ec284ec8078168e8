Imports Xunit

''' <summary>
''' The data classes against the schema, each called as its screen calls it. Every test uses its own
''' company code and deletes its rows first, so re-runs pass.
''' </summary>
Public Class DataLayerTests

    ' ---------------------------------------------------------------- new classes

    <Fact>
    Public Sub Grupos_ListaOsGruposDaEmpresa()
        TestSession.Abre("E01")
        ' Both E01 and E01X are cleared so every run starts from the same three rows; the E01X row
        ' (G9) belongs to another company and must not appear in the list read below.
        TestSession.Sql("DELETE FROM CES_GRUPO_ATIVIDADE WHERE CodEmpresa IN ('E01','E01X')",
                        "INSERT INTO CES_GRUPO_ATIVIDADE VALUES ('E01','G2','Gerência'),('E01','G1','Operação'),('E01X','G9','Outra')")
        Dim oGrp As New o76Grupos
        Dim lista As New List(Of String)
        With oGrp
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCargo
            .TotalSet = True
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            ' Retorno 0 means a row is current; LeProximo advances, and the loop ends at the first
            ' non-zero Retorno, so an empty result adds nothing.
            Do While .Retorno = 0
                lista.Add(.CodGrupo & "-" & .Denominacao)
                .LeProximo()
            Loop
        End With
        ' G2 was inserted before G1, yet G1 comes first, so the list is expected in group-code
        ' order; G9 is absent because only the session's company is read.
        Assert.Equal(New String() {"G1-Operação", "G2-Gerência"}, lista.ToArray())
        ' Any message raised while the set was built or read would fail the test here.
        Assert.Empty(TestSession.Mensagens)
    End Sub

    <Fact>
    Public Sub CadCargos_LeOCargoComCBO_DesabilitadoSoComTodosCargos()
        TestSession.Abre("E02")
        ' The only row has Habilitado = 1, which is what the two reads below tell apart.
        TestSession.Sql("DELETE FROM CES_CARGO WHERE CodEmpresa='E02'",
                        "INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado, CodCBO) VALUES ('E02','C1','Analista',1,'252105')")
        Dim oCargo As New o76CadCargos
        With oCargo
            .TipoBanco = HSIS.BDClasse
            ' The connection is wired through SetaConexao on the class's own BD rather than by
            ' assigning HSIS.BDConexao as the groups test does, so both ways of wiring get
            ' exercised.
            SetaConexao(.BD)
            .CodEmpresa = P_EmpCargo
            .CodCargo = "C1"
            .TotalSet = False
            .TodosCargos = True
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("Analista", .Denominacao)
            Assert.Equal("252105", .CodCBO)
            .TodosCargos = False
            .MontaSet()
            Assert.Equal(1, CInt(.Retorno))
        End With
    End Sub

    <Fact>
    Public Sub GrupoClasseCargo_LocalizaClasseEGrupoDoCargo()
        TestSession.Abre("E03")
        ' The class row ties cargo C1 to class CL2 in group G1, and the group row gives G1 its
        ' name, so LocalizaCargo needs both tables to fill CodClasse, CodGrupo and Denominacao.
        TestSession.Sql("DELETE FROM CES_CLASSE_CARGO WHERE CodEmpresa='E03'",
                        "DELETE FROM CES_GRUPO_ATIVIDADE WHERE CodEmpresa='E03'",
                        "INSERT INTO CES_CLASSE_CARGO VALUES ('E03','G1','CL2','C1')",
                        "INSERT INTO CES_GRUPO_ATIVIDADE VALUES ('E03','G1','Técnico')")
        Dim oCargoGrupo As New o76GrupoClasseCargo
        With oCargoGrupo
            .TipoBanco = HSIS.BDClasse
            SetaConexao(.BD)
            .CodEmpresa = P_EmpCargo
            .CodCargo = "C1"
            .LocalizaCargo()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("CL2", .CodClasse)
            Assert.Equal("G1", .CodGrupo)
            Assert.Equal("Técnico", .Denominacao)
            ' C9 has no row in CES_CLASSE_CARGO, so the lookup reports Retorno 1 instead of
            ' keeping the previous cargo's values.
            .CodCargo = "C9"
            .LocalizaCargo()
            Assert.Equal(1, CInt(.Retorno))
        End With
    End Sub

    <Fact>
    Public Sub CargoRequisitos_IncluiAlteraListaEExclui()
        TestSession.Abre("E04")
        ' A seeded row (fator F0, grau 1, peso 10, exigível 0) shares the cargo, so the list read
        ' further down must hold it next to the row this test saves.
        TestSession.Sql("DELETE FROM CES_CARGO_REQUISITO WHERE CodEmpresa='E04'",
                        "INSERT INTO CES_CARGO_REQUISITO VALUES ('E04','C1','GF1','F0',1,10,5,0,0)")
        Dim oReq As New o76CargoRequisitos
        Dim lConn As ADODB.Connection
        With oReq
            .BDClasse = HSIS.BDClasse
            ' The connection is taken from the class, passed through SetaConexao and assigned
            ' back, in that order, as the screen does before any call that reaches the database.
            lConn = .BDConexao
            SetaConexao(lConn)
            .BDConexao = lConn
            ' SALVA of the screen: a new requirement.
            .CodEmpresa = P_EmpCargo
            .CodCargo = "C1"
            .CodGrupoFator = "GF1"
            .CodFator = "F1"
            ' Val reads text with a period as the decimal separator whatever the culture, so
            ' Val("1.5") is always 1.5; CShort("2") follows the current culture, which makes no
            ' difference for a whole number.
            .PesoFator = Val("30")
            .NroGrau = CShort("2")
            .NroPontosGrau = Val("25")
            .Exigivel = 1
            .GapAceito = Val("1.5")
            ' False here shows the key (C1, GF1, F1, grau 2) is absent before the insert.
            Assert.False(.BuscaChave())
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            ' The query selects by fator and grau, so it reads only the new row and not the seeded
            ' F0 row.
            Assert.Equal(30.0, CDbl(TestSession.Valor("SELECT PesoFator AS v FROM CES_CARGO_REQUISITO WHERE CodEmpresa='E04' AND CodFator='F1' AND NroGrau=2")))
            ' Saving the same key as new is refused with 15; updating changes the values.
            Assert.True(.BuscaChave())
            ' Mode 1 inserts, so repeating it on a key that BuscaChave has just found must give 15
            ' and leave the row as it was.
            .Salva(1)
            Assert.Equal(15, CInt(.Retorno))
            .PesoFator = 40
            ' Mode 0 is the update: PesoFator goes from 30 to 40 on the same key, as the query
            ' below confirms.
            .Salva(0)
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal(40.0, CDbl(TestSession.Valor("SELECT PesoFator AS v FROM CES_CARGO_REQUISITO WHERE CodEmpresa='E04' AND CodFator='F1' AND NroGrau=2")))
            ' sMontaGrid: the job's list.
            .CodEmpresa = P_EmpCargo
            .CodCargo = "C1"
            .TotalSet = True
            ' TotalSet True with TotalGrp False reads every requirement of the cargo, which is
            ' what the screen's grid shows.
            .TotalGrp = False
            .MontaSet()
            Dim lista As New List(Of String)
            Do While .Retorno = 0
                lista.Add(.CodFator & "/" & .NroGrau & "/" & .PesoFator & "/" & .Exigivel)
                .LeProximo()
            Loop
            ' Each entry is fator/grau/peso/exigível; the seeded F0 row comes first, and the F1
            ' row shows the updated peso 40 and exigível 1.
            Assert.Equal(New String() {"F0/1/10/0", "F1/2/40/1"}, lista.ToArray())
            ' EDITA: one keyed row.
            .CodGrupoFator = "GF1"
            .CodFator = "F1"
            .NroGrau = 2
            .TotalSet = False
            ' TotalSet False with TotalGrp True reads a single row chosen by group, fator and
            ' grau, so CodGrupoFator, CodFator and NroGrau are set again first.
            .TotalGrp = True
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            ' 25 and 1.5 are the values from Val("25") and Val("1.5") at the insert, so the update
            ' with mode 0 left the columns it was not asked to change intact.
            Assert.Equal(25.0, .NroPontosGrau)
            Assert.Equal(1.5, .GapAceito)
            ' EXCLUI
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            ' The same keyed read after Exclui gives Retorno 1, which shows the row is gone.
            .MontaSet()
            Assert.Equal(1, CInt(.Retorno))
        End With
        Assert.Empty(TestSession.Mensagens)
    End Sub

    <Fact>
    Public Sub HabilPorCargo_IncluiRecusaRepetidoEExclui()
        TestSession.Abre("E05")
        TestSession.Sql("DELETE FROM CES_HABIL_CARGO WHERE CodEmpresa='E05'")
        Dim oHabil As New o76HabilPorCargo
        Dim lConn As ADODB.Connection
        ' ok is a Short, so a False from BuscaChave is stored as 0 (True would be -1), and that 0
        ' is what the next assert compares.
        Dim ok As Short
        With oHabil
            lConn = .BD
            SetaConexao(lConn)
            .BD = lConn
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCargo
            .CodCargo = "C1"
            .CodHabilConhecimento = "F1"
            .Origem = 1
            ok = .BuscaChave()
            Assert.Equal(0, CInt(ok))
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            ' Origem was stored as given (1), read straight from the table.
            Assert.Equal(1, CInt(TestSession.Valor("SELECT Origem AS v FROM CES_HABIL_CARGO WHERE CodEmpresa='E05' AND CodCargo='C1' AND CodHabilConhecimento='F1'")))
            Assert.True(.BuscaChave())
            .Salva(1)
            ' As with the requirements, inserting an existing key with mode 1 gives Retorno 15.
            Assert.Equal(15, CInt(.Retorno))
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            ' The expected Nothing stands for a query that finds no row, so the delete removed the
            ' company's only row.
            Assert.Null(TestSession.Valor("SELECT Origem AS v FROM CES_HABIL_CARGO WHERE CodEmpresa='E05'"))
        End With
        Assert.Empty(TestSession.Mensagens)
    End Sub

    <Fact>
    Public Sub Habilidade_SalvaSemBuscaChave_RepetidoDaQuinzeSemMensagem()
        TestSession.Abre("E06")
        ' Rows are cleared by CodAssunto and CodDetAssunto instead of by company, and the detail
        ' code carries the E06 prefix so this test's row is kept apart from others.
        TestSession.Sql("DELETE FROM CES_HABILIDADE WHERE CodAssunto='HABILID' AND CodDetAssunto='E06F1'")
        Dim oHabil As New o76Habilidade
        oHabil.BD = HSIS.BDConexao
        oHabil.TipoBanco = HSIS.BDClasse
        With oHabil
            .CodAssunto = "HABILID"
            .CodDetAssunto = "E06F1"
            .Denominacao = "Comunicação"
            .CodNivel = CStr(0)
            .Origem = 1
            .CodGrupoFator = "GF1"
            .DenominacaoGrupo = "Comportamentais"
            ' Salva is called without a BuscaChave first; the insert still succeeds on a cleared
            ' table.
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("Comunicação", CStr(TestSession.Valor("SELECT Denominacao AS v FROM CES_HABILIDADE WHERE CodAssunto='HABILID' AND CodDetAssunto='E06F1'")))
            Assert.Equal("GF1", CStr(TestSession.Valor("SELECT CodGrupoFator AS v FROM CES_HABILIDADE WHERE CodAssunto='HABILID' AND CodDetAssunto='E06F1'")))
            ' The second insert of the same key gives 15 from Salva alone, without BuscaChave.
            .Salva(1)
            Assert.Equal(15, CInt(.Retorno))
        End With
        ' The duplicate is refused without adding anything to the messages, which is what the test
        ' name claims.
        Assert.Empty(TestSession.Mensagens)
    End Sub

    <Fact>
    Public Sub Lotacao_Organograma_PaisAntesDosFilhos()
        TestSession.Abre("E07")
        ' 10 has no parent; 05 hangs under 10 and 07 under 05; 20 has an empty parent and a NULL
        ' Habilitado; 25 points to a parent (99) that has no row; 30 has Habilitado 1.
        TestSession.Sql("DELETE FROM LOTACAO WHERE lotCodEmpresa='E07'",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado, lotCodLotacaoPai) VALUES " &
                        "('E07','10','Diretoria',0,NULL),('E07','05','Financeiro',0,'10'),('E07','07','Contas',0,'05')," &
                        "('E07','20','Fábrica',NULL,''),('E07','25','Solta',0,'99'),('E07','30','Extinta',1,NULL)")
        Dim oLotacao As New o76Lotacao
        Dim lista As New List(Of String)
        With oLotacao
            .BDClasse = HSIS.BDClasse
            .BD = HSIS.BDConexao
            .NroFilial = 0
            .CodEmpresa = P_EmpLotac
            Call .BuscaOrganograma(202403, 0)
            Do While .Retorno = 0
                lista.Add(.CodLotacao & "<" & .NodoPai & ":" & .Denominacao)
                ' LeProximo takes the set kind here, and it must match the kind BuscaOrganograma
                ' opened, cr2Organograma, or the loop reads another set.
                .LeProximo(crEnumLotSelectSet.cr2Organograma)
            Loop
        End With
        ' Both lists are sorted before comparing, so this checks only membership: 30 (Habilitado
        ' 1) is left out, while 10, 20 and 25, whose parents are NULL, empty or absent, get their
        ' own code as NodoPai.
        Assert.Equal(New String() {"05<10:Financeiro", "07<05:Contas", "10<10:Diretoria", "20<20:Fábrica", "25<25:Solta"}.OrderBy(Function(s) s).ToArray(), lista.OrderBy(Function(s) s).ToArray())
        ' Order is then checked apart: the root 10 must come first and 05 before its child 07;
        ' where 20 and 25 land is not checked.
        Assert.Equal("10<10:Diretoria", lista(0))
        Assert.True(lista.IndexOf("05<10:Financeiro") < lista.IndexOf("07<05:Contas"))
    End Sub

    <Fact>
    Public Sub Conhecimento_GravaEmPedacosELeOsTextos()
        TestSession.Abre("E08")
        TestSession.Sql("DELETE FROM CES_CONHECIMENTO WHERE CodEmpresa='E08'")
        ' texto1 is 240 + 17 + 300 + 7 = 564 characters, long enough to be stored in more than one
        ' piece, and it ends with an accented word.
        Dim texto1 As String = New String("a"c, 240) & " fim do primeiro " & New String("b"c, 300) & " última"
        Dim texto2 As String = "Inglês técnico"
        ' Index 0 is never read because the loop starts at 1, and index 3 is blank, so Trim skips
        ' it and type 3 is never written.
        Dim textos() As String = {"", texto1, texto2, ""}
        Dim oCon As o77CES_CONHECIMENTO
        ' SALVA of the screen: each non-blank kind is deleted and stored again (twice, to replace).
        For vez As Integer = 1 To 2
            oCon = New o77CES_CONHECIMENTO()
            With oCon
                SetaConexao(.BDConexao)
                .BDClasse = HSIS.BDClasse
                .P_EmpCargo = P_EmpCargo
                .CodCargo = "C1"
                For i As Short = 1 To 3
                    If Trim(textos(i)) <> "" Then
                        .TipoConhecimento = i
                        .Exclui()
                        .TextoSequencia = textos(i)
                        .Inclui()
                        Assert.Equal(0, CInt(.Retorno))
                    End If
                Next
            End With
        Next
        ' Three rows for type 1 after two passes shows that 564 characters become three pieces and
        ' that the first pass's pieces were removed.
        Assert.Equal(3, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_CONHECIMENTO WHERE CodEmpresa='E08' AND TipoConhecimento=1")))
        ' Display of the screen: the pieces appended to their box.
        Dim lidos() As String = {"", "", "", ""}
        oCon = New o77CES_CONHECIMENTO()
        With oCon
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
            .P_EmpCargo = P_EmpCargo
            .CodCargo = "C1"
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            ' Do Until Retorno <> 0 is the same loop as the Do While Retorno = 0 loops above.
            Do Until .Retorno <> 0
                ' Pieces are appended to the box of their kind in the order read, so equality with
                ' texto1 holds only if they come back in sequence and none is trimmed or padded.
                lidos(.TipoConhecimento) &= .TextoSequencia
                .LeProximo()
            Loop
        End With
        Assert.Equal(texto1, lidos(1))
        Assert.Equal(texto2, lidos(2))
        ' Type 3 stays empty because it was never written.
        Assert.Equal("", lidos(3))
    End Sub

    ' ---------------------------------------------------------------- existing classes

    <Fact>
    Public Sub CargoCompet_IncluiAlteraListaEExclui()
        TestSession.Abre("E09")
        TestSession.Sql("DELETE FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='E09'")
        Dim oCompet As New o76CargoCompet
        With oCompet
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CodEmpresa = P_EmpCargo
            .CodGrupo = "G1"
            .CodGrupoFator = "GF1"
            .CodFator = "F1"
            ' CShort("3") turns the screen's text into the Short grade order.
            .OrdemGrau = CShort("3")
            Assert.False(.BuscaChave())
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            Assert.True(.BuscaChave())
            .OrdemGrau = 4
            ' In this class the update is mode 2, not mode 0 as in the requirement and skill
            ' classes; the query confirms OrdemGrau changed from 3 to 4.
            .Salva(2)
            Assert.Equal(4, CInt(TestSession.Valor("SELECT OrdemGrau AS v FROM CES_GRUPO_ATIV_COMPET WHERE CodEmpresa='E09' AND CodFator='F1'")))
            ' pTip 0 reads at the group-of-factors level (CodGrupoFator is checked); pTip 1 reads
            ' at the factor level, where CodFator and the updated OrdemGrau 4 are checked.
            .pTip = 0
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("GF1", .CodGrupoFator)
            .pTip = 1
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("F1", .CodFator)
            Assert.Equal(4, CInt(.OrdemGrau))
            ' pExc is set to 1 before the delete, as the screen sets it; BuscaChave then finds no
            ' row.
            .pExc = 1
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.False(.BuscaChave())
        End With
    End Sub

    <Fact>
    Public Sub CargoDescricao_IncluiLeAlteraEExclui()
        TestSession.Abre("E10")
        ' Both the description table and CES_CARGO_DESCR_DET are cleared for E10.
        TestSession.Sql("DELETE FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='E10'", "DELETE FROM CES_CARGO_DESCR_DET WHERE CodEmpresa='E10'")
        Dim oDesc As New o76CargoDescricao
        Dim lConn As ADODB.Connection
        With oDesc
            lConn = .BD
            SetaConexao(lConn)
            .BD = lConn
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCargo
            .CodCargo = "C1"
            .DataDescricao = ""
            .DescrSumaria = "Analisa dados"
            .DescrRequis1 = "Superior completo"
            .Pontuacao = 120
            .GrupoFatores = "GF1"
            Assert.False(.BuscaChave())
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            ' DescrSumaria is blanked before the read, so the assert below proves the value came
            ' from the row and was not left over from the insert.
            .DescrSumaria = ""
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("Analisa dados", .DescrSumaria)
            Assert.Equal(120, CInt(.Pontuacao))
            Assert.True(.BuscaChave())
            .DescrRequis1 = "Mestrado"
            ' Mode 2 is the update here too; only DescrRequis1 changes, to "Mestrado".
            .Salva(2)
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("Mestrado", CStr(TestSession.Valor("SELECT DescrRequis1 AS v FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='E10' AND CodCargo='C1'")))
            ' AlteraPontos writes Pontuacao straight to the row, 120 becoming 90, with no Salva.
            .AlteraPontos(90)
            Assert.Equal(90, CInt(TestSession.Valor("SELECT Pontuacao AS v FROM CES_CARGO_DESCRICAO WHERE CodEmpresa='E10' AND CodCargo='C1'")))
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.False(.BuscaChave())
        End With
    End Sub

    <Fact>
    Public Sub DistribSalarial_BuscaValores_GravaOsSalariosEmOrdem()
        TestSession.Abre("E11")
        ' The four persons: 91101 is active on 2000 (type 2); 91102 is on 1000 and left on
        ' 2024-03-20; 91103 is on 10 (type 1); 91104 is on 5000 but started on 2024-04-01; all
        ' have pay rows for 202403 at branch 1.
        TestSession.Sql("DELETE FROM FICHAFINANC_HEADER WHERE fihCodEmpresa='E11'",
                        "DELETE FROM PESSOA_FUNC WHERE pfuCodPessoa BETWEEN 91101 AND 91104",
                        "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa BETWEEN 91101 AND 91104",
                        "DELETE FROM CES_DISTRIB_SALARIAL WHERE CodEmpresa='E11'",
                        "INSERT INTO PESSOA_FUNC (pfuCodPessoa, pfuDtInicioContrato) VALUES (91101,'2020-01-01'),(91102,'2021-05-10'),(91103,'2022-02-01'),(91104,'2024-04-01')",
                        "INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao) VALUES (91101,NULL),(91102,'2024-03-20'),(91103,NULL),(91104,NULL)",
                        "INSERT INTO FICHAFINANC_HEADER (fihCodPessoa, fihDataCompet, fihTipoFolhaSecund, fihCaracFolha, fihDtInicVigencia, fihCodEmpresa, fihNroFilial, fihSalario, fihTipoSalario) VALUES " &
                        "(91101,202403,'F1',0,'2024-03-01','E11',1,2000,'2'),(91102,202403,'F1',0,'2024-03-01','E11',1,1000,'2'),(91103,202403,'F1',0,'2024-03-01','E11',1,10,'1'),(91104,202403,'F1',0,'2024-03-01','E11',1,5000,'2')")
        Dim oDstSal As New o76DistribSalarial
        With oDstSal
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .IdentUsuario = HSIS.UsrNome
            ' The rows were seeded under 'E11', so the test relies on Abre("E11") making
            ' HSIS.CodEmpresa that code.
            .CodEmpresa = HSIS.CodEmpresa
            ' NroFilial 0 still picks up rows stored under branch 1, as the three values read
            ' below show.
            .NroFilial = 0
            .CodLotacao = ""
            .CodCargo = ""
            ' PARQHAjuste is the hour count applied to type-1 pay: 10 x 220 = 2200 for 91103.
            .PARQHAjuste = "220"
            .PARCodGrupoRem = 0
            .PARCodSubGrupoRem = 0
            .PARCodFolha = "F1"
            ' Dates are given as dd/MM/yyyy text, as the screen supplies them.
            .PARDataInicioVigencia = "01/03/2024"
            .BuscaValores(202403, crEnumDSModoGeracao.cr0Salarios)
            Assert.Equal(0, CInt(.Retorno))
            ' The screen reads the values grouped, with their frequency.
            .MontaSet(1)
            Dim valores As New List(Of String)
            Do While .Retorno = 0
                valores.Add(.VALOR & "x" & .Frequencia)
                .LeProximo()
            Loop
            ' Person 91104 was hired after the month; the hourly salary is 10 x 220.
            Assert.Equal(New String() {"1000x1", "2000x1", "2200x1"}, valores.ToArray())
            ' Three rows stored under IdentUsuario 'TESTE' means HSIS.UsrNome is expected to be
            ' 'TESTE' after Abre, and that the excluded person was never written.
            Assert.Equal(3, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_DISTRIB_SALARIAL WHERE CodEmpresa='E11' AND IdentUsuario='TESTE'")))
        End With
    End Sub

    <Fact>
    Public Sub QuadroLotacao_Controle_SituacaoDoExercicio()
        TestSession.Abre("E12")
        TestSession.Sql("DELETE FROM CES_QL_CONTROLE WHERE CodEmpresa='E12'")
        Dim oQL As New o76QuadroLotacao
        With oQL
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CodEmpresa = HSIS.CodEmpresa
            ' The first call creates the 2024 control row with Situacao 1.
            .QLC_SetSituacao(2024, 1)
            Assert.Equal(1, CInt(TestSession.Valor("SELECT Situacao AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='E12' AND Exercicio=2024")))
            ' Calling again for the same year must leave the query reading 0, so the stored value
            ' is replaced.
            .QLC_SetSituacao(2024, 0)
            Assert.Equal(0, CInt(TestSession.Valor("SELECT Situacao AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='E12' AND Exercicio=2024")))
            .TotalSet = False
            ' TotalSet False reads only the given year, which returns Exercicio 2024 and the
            ' latest Situacao 0.
            .QLC_MontaSet(2024)
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal(2024, CInt(.QLC_Exercicio))
            Assert.Equal(0, CInt(.QLC_Situacao))
            .QLC_ExcluiSituacao(2024)
            Assert.Null(TestSession.Valor("SELECT Situacao AS v FROM CES_QL_CONTROLE WHERE CodEmpresa='E12'"))
        End With
    End Sub

    <Fact>
    Public Sub QuadroLotacao_Planejado_SalvaLeEExclui()
        TestSession.Abre("E13")
        ' The branch, lotação, cargo and person type are seeded with the same codes the planned
        ' row uses (1, L1, C1, 'E13').
        TestSession.Sql("DELETE FROM CES_QL_PLANEJADO WHERE CodEmpresa='E13'",
                        "DELETE FROM FILIAL WHERE filCodEmpresa='E13'", "DELETE FROM LOTACAO WHERE lotCodEmpresa='E13'",
                        "DELETE FROM CES_CARGO WHERE CodEmpresa='E13'", "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa='E13'",
                        "INSERT INTO FILIAL VALUES ('E13',1,'Matriz',0)",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('E13','L1','Vendas',0)",
                        "INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('E13','C1','Vendedor',0)",
                        "INSERT INTO TIPO_PESSOA VALUES ('E13','Mensalista')")
        Dim oQLP As New o76QuadroLotacao
        With oQLP
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = 1
            .CodEmpresaLotacao = P_EmpLotac
            .CodLotacao = "L1"
            ' The person-type code reuses the company code 'E13' so this test's TIPO_PESSOA row
            ' does not clash with other tests'.
            .TipoPessoa = "E13"
            .CodEmpresacargo = P_EmpCargo
            .CodCargo = "C1"
            .Competencia = 202403
            .Quantidade = 3
            .Remuneracao = 4500.5
            .Encargos = 900
            ' BuscaChave runs before each save, as on the screen, and its result is ignored: the
            ' test picks mode 1 (insert) and then mode 0 (update) itself.
            .QLP_BuscaChave()
            .QLP_Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            ' 4500.5 is read back unchanged, so the fraction of Remuneracao is kept.
            Assert.Equal(4500.5, CDbl(TestSession.Valor("SELECT Remuneracao AS v FROM CES_QL_PLANEJADO WHERE CodEmpresa='E13'")))
            .Quantidade = 4
            .QLP_BuscaChave()
            .QLP_Salva(0)
            Assert.Equal(4, CInt(TestSession.Valor("SELECT Quantidade AS v FROM CES_QL_PLANEJADO WHERE CodEmpresa='E13'")))
            .Consolidado = False
            .TotalSet = False
            .QLP_MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            ' The read with Consolidado False and TotalSet False returns the updated quantity 4,
            ' not the first 3.
            Assert.Equal(4, CInt(.Quantidade))
            .QLP_Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Null(TestSession.Valor("SELECT Quantidade AS v FROM CES_QL_PLANEJADO WHERE CodEmpresa='E13'"))
        End With
    End Sub

    <Fact>
    Public Sub CesLotacLocal_IncluiListaAlteraEExclui()
        TestSession.Abre("E14")
        TestSession.Sql("DELETE FROM CES_LOTACAO_LOCAL WHERE cllCodEmpresa='E14'",
                        "DELETE FROM LOTACAO WHERE lotCodEmpresa='E14'", "DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa='E14'",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('E14','L1','Almoxarifado',0)",
                        "INSERT INTO EMPRESA_DESCRITOR VALUES ('E14','E14','E14','E14')")
        Dim oLoc As New o77CesLotacLocal
        Dim lConn As ADODB.Connection
        With oLoc
            lConn = .BD
            SetaConexao(lConn)
            .BD = lConn
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpCargo
            .NroFilial = 1
            .CodLotacao = "L1"
            .CodCargo = "C1"
            .DescricaoLocal1 = "Confere o estoque"
            Assert.False(.BuscaChave())
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            .TotalSet = True
            ' MontaSet takes the lotação company apart from CodEmpresa; LDenominacao
            ' "Almoxarifado" comes from the LOTACAO row seeded above.
            .MontaSet(P_EmpLotac)
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("Almoxarifado", .LDenominacao)
            Assert.Equal("Confere o estoque", .DescricaoLocal1)
            .DescricaoLocal1 = "Confere e guarda"
            Assert.True(.BuscaChave())
            ' Mode 2 updates the description found by BuscaChave.
            .Salva(2)
            Assert.Equal("Confere e guarda", CStr(TestSession.Valor("SELECT cllDescricaoLocal1 AS v FROM CES_LOTACAO_LOCAL WHERE cllCodEmpresa='E14'")))
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.False(.BuscaChave())
        End With
    End Sub

    <Fact>
    Public Sub CesQLPFilEncargo_IncluiListaAlteraEExclui()
        TestSession.Abre("E15")
        TestSession.Sql("DELETE FROM CES_QL_FILIAL_ENCARGO WHERE CodEmpresa='E15'", "DELETE FROM FILIAL WHERE filCodEmpresa='E15'",
                        "DELETE FROM ENCARGOS WHERE cadCodDetAssunto='E15INSS'",
                        "INSERT INTO FILIAL VALUES ('E15',2,'Filial Sul',0)", "INSERT INTO ENCARGOS VALUES ('E15INSS','INSS patronal')")
        Dim oFil As New o77CesQLPFilEncargo
        With oFil
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = HSIS.CodEmpresa
            ' NroFilial is handled as text here, and the read below returns the same "2".
            .NroFilial = "2"
            .CodEncargo = "E15INSS"
            .PercEncargo = 0.2
            .VlrEncargo1 = 15
            ' BuscaChave picks the mode: 2 updates an existing key, 1 inserts; right after the
            ' delete this takes the insert.
            If .BuscaChave Then .Salva(2) Else .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            .TotalSet = True
            .Habilitado = 0
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("2", .NroFilial)
            Assert.Equal("E15INSS", .CodEncargo)
            ' Comparing to 6 decimals lets a value stored or read with less precision than a
            ' Double still match 0.2.
            Assert.Equal(0.2, .PercEncargo, 6)
            .CodEncargo = "E15INSS"
            .PercEncargo = 0.25
            ' This time the key exists, so the same line takes mode 2 and PercEncargo changes from
            ' 0.2 to 0.25.
            If .BuscaChave Then .Salva(2) Else .Salva(1)
            Assert.Equal(0.25, CDbl(TestSession.Valor("SELECT PercEncargo AS v FROM CES_QL_FILIAL_ENCARGO WHERE CodEmpresa='E15'")), 6)
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Null(TestSession.Valor("SELECT PercEncargo AS v FROM CES_QL_FILIAL_ENCARGO WHERE CodEmpresa='E15'"))
        End With
    End Sub

    <Fact>
    Public Sub CesQLPLotEncargo_IncluiListaAlteraEExclui()
        TestSession.Abre("E16")
        TestSession.Sql("DELETE FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='E16'", "DELETE FROM LOTACAO WHERE lotCodEmpresa='E16'",
                        "DELETE FROM ENCARGOS WHERE cadCodDetAssunto='E16FGTS'",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('E16','L1','Obras',0)",
                        "INSERT INTO ENCARGOS VALUES ('E16FGTS','FGTS')")
        Dim oLot As New o77CesQLPLotEncargo
        With oLot
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
            .CodEmpresa = P_EmpLotac
            .CodLotacao = "L1"
            .CodEncargo = "E16FGTS"
            .PercEncargo = 0.08
            .VlrEncargo1 = 0
            ' As for the branch charges, BuscaChave decides between insert (1) and update (2).
            If .BuscaChave Then .Salva(2) Else .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            .TotalSet = True
            .Habilitado = 0
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("L1", .CodLotacao)
            Assert.Equal("E16FGTS", .CodEncargo)
            .CodEncargo = "E16FGTS"
            .PercEncargo = 0.09
            .VlrEncargo1 = 12.5
            If .BuscaChave Then .Salva(2) Else .Salva(1)
            ' The second save updated VlrEncargo1 from 0 to 12.5 on the same row.
            Assert.Equal(12.5, CDbl(TestSession.Valor("SELECT VlrEncargo1 AS v FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='E16'")))
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Null(TestSession.Valor("SELECT VlrEncargo1 AS v FROM CES_QL_LOTAC_ENCARGO WHERE CodEmpresa='E16'"))
        End With
    End Sub

    <Fact>
    Public Sub CesQlEncargos_IncluiLeAlteraEExclui()
        TestSession.Abre("E17")
        TestSession.Sql("DELETE FROM CES_QL_ENCARGOS WHERE CodEmpresa='E17'", "DELETE FROM ENCARGOS WHERE cadCodDetAssunto='E17SAT'",
                        "INSERT INTO ENCARGOS VALUES ('E17SAT','Seguro acidente')")
        Dim oEnc As New o77CesQlEncargos
        With oEnc
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
            .CodEmpresa = HSIS.CodEmpresa
            ' TipoPessoa is the text "1", part of the key along with the company and CodEncargo.
            .TipoPessoa = "1"
            .CodEncargo = "E17SAT"
            .PercEncargo = 0.03
            .VlrEncargo1 = 0
            .VlrEncargo2 = 0
            .VlrEncargo3 = 0
            Assert.False(.BuscaChave)
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            .TotalSet = False
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            ' DenomEncargo is read from the ENCARGOS row seeded as 'E17SAT', not from this table.
            Assert.Equal("Seguro acidente", .DenomEncargo)
            Assert.Equal(0.03, .PercEncargo, 6)
            .VlrEncargo1 = 7
            Assert.True(.BuscaChave)
            ' Mode 0 updates here; VlrEncargo1 goes from 0 to 7.
            .Salva(0)
            Assert.Equal(7.0, CDbl(TestSession.Valor("SELECT VlrEncargo1 AS v FROM CES_QL_ENCARGOS WHERE CodEmpresa='E17'")))
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.False(.BuscaChave)
        End With
    End Sub

    <Fact>
    Public Sub QuadroVagas_IncluiLeAprovaEExclui()
        TestSession.Abre("E18")
        TestSession.Sql("DELETE FROM CES_QL_VAGA WHERE CodEmpresa='E18'",
                        "DELETE FROM FILIAL WHERE filCodEmpresa='E18'", "DELETE FROM LOTACAO WHERE lotCodEmpresa='E18'",
                        "DELETE FROM CES_CARGO WHERE CodEmpresa='E18'", "DELETE FROM TIPO_PESSOA WHERE tppCodTipoPessoa='E18'",
                        "INSERT INTO FILIAL VALUES ('E18',1,'Matriz',0)",
                        "INSERT INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('E18','L1','Compras',0)",
                        "INSERT INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('E18','C1','Comprador',0)",
                        "INSERT INTO TIPO_PESSOA VALUES ('E18','Mensalista')")
        Dim oOcpVag As New o77OcupacaoVagas
        oOcpVag.BDClasse = HSIS.BDClasse
        oOcpVag.BDConexao = HSIS.BDConexao
        ' With no vacancies for E18, GeraVaga gives 1 as the next vacancy number.
        Dim lNroVaga As Integer = oOcpVag.GeraVaga(HSIS.CodEmpresa)
        Assert.Equal(1, lNroVaga)
        Dim oQdrVag As New o77QuadroVagas
        oQdrVag.BDClasse = HSIS.BDClasse
        oQdrVag.BDConexao = HSIS.BDConexao
        With oQdrVag
            .NroFilial = 1
            .CodEmpLotacao = P_EmpLotac
            .CodLotacao = "L1"
            .TipoPessoa = "E18"
            .CodEmpCargo = P_EmpCargo
            .CodCargo = "C1"
            .CompetenciaCriacao = 202403
            .CodEmpresa = HSIS.CodEmpresa
            .NroVaga = lNroVaga
            ' Dates are dd/MM/yyyy text; the read-back below (20 March) shows the day is taken
            ' first.
            .DataCriacao = "15/03/2024"
            .Descricao1Vaga = "Vaga de comprador"
            .Desabilitada = 0
            .DataDesabilitacao = ""
            .CompetDesabilitacao = 0
            .Situacao = crEnumSituacaoVaga.crVagaNaoAvaliada
            .DataAprovacao = ""
            .Ocupada = crEnumOcupacaoVaga.crVagaLivre
            .BuscaChave()
            .Salva(1)
            Assert.Equal(0, CInt(.Retorno))
            ' After vacancy 1 is saved, GeraVaga gives 2, so it returns the number that follows
            ' the saved vacancy.
            Assert.Equal(2, oOcpVag.GeraVaga(HSIS.CodEmpresa))
            .Situacao = crEnumSituacaoVaga.crVagaAprovada
            .DataAprovacao = "20/03/2024"
            ' BuscaChave runs before the update (mode 0), which changes Situacao to approved and
            ' sets DataAprovacao.
            .BuscaChave()
            .Salva(0)
            Assert.Equal(0, CInt(.Retorno))
            .TotalSet = False
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal(crEnumSituacaoVaga.crVagaAprovada, .Situacao)
            Assert.Equal("Vaga de comprador", .Descricao1Vaga)
            Assert.Equal(New Date(2024, 3, 20), CDate(TestSession.Valor("SELECT DataAprovacao AS v FROM CES_QL_VAGA WHERE CodEmpresa='E18'")))
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Null(TestSession.Valor("SELECT NroVaga AS v FROM CES_QL_VAGA WHERE CodEmpresa='E18'"))
        End With
    End Sub

    <Fact>
    Public Sub OcupacaoVagas_IncluiLeEExclui()
        TestSession.Abre("E19")
        ' Person 91901 gets an external registration (555, 'Maria Souza') under E19 and a
        ' PESSOA_FIS_FUNC row with no rescission, which the read below needs for NomeColaborador
        ' and Matricula.
        TestSession.Sql("DELETE FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='E19'",
                        "DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa=91901", "DELETE FROM PESSOA_FIS_FUNC WHERE pffCodPessoa=91901",
                        "INSERT INTO MATRICULA_EXTERNA VALUES (91901,'E19',1,555,'Maria Souza','1')",
                        "INSERT INTO PESSOA_FIS_FUNC (pffCodPessoa, pffDtRescisao) VALUES (91901,NULL)")
        Dim oOcpVag As New o77OcupacaoVagas
        oOcpVag.BDClasse = HSIS.BDClasse
        oOcpVag.BDConexao = HSIS.BDConexao
        With oOcpVag
            .CodEmpresa = HSIS.CodEmpresa
            .NroVaga = 7
            .Competencia = 202403
            .CodPessoa = 91901
            .DataOcupacao = "18/03/2024"
            ' The mode is taken from BuscaChave: 0 updates an existing occupation, 1 inserts a new
            ' one.
            .Salva(If(.BuscaChave(), 0, 1))
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal(New Date(2024, 3, 18), CDate(TestSession.Valor("SELECT DataOcupacao AS v FROM CES_QL_VAGA_OCUPACAO WHERE CodEmpresa='E19'")))
            .TotalSet = True
            ' The read is made at competência 202412, and it still finds the occupation saved
            ' under 202403.
            .Competencia = 202412
            .MontaSet()
            Assert.Equal(0, CInt(.Retorno))
            Assert.Equal("Maria Souza", .NomeColaborador)
            Assert.Equal(555, .Matricula)
            ' Competencia is set back to 202403 before the delete so the key matches the saved
            ' row; BuscaChave then finds nothing.
            .Competencia = 202403
            .Exclui()
            Assert.Equal(0, CInt(.Retorno))
            Assert.False(.BuscaChave())
        End With
    End Sub

    ' ---------------------------------------------------------------- D_DES

    <Fact>
    Public Sub GravaEncargosDet_InsereEDepoisAtualizaCadaTabela()
        TestSession.Abre("E20")
        ' Each of the three detail tables is cleared for E20 so the sums below start from zero.
        For Each t In {"CES_QL_PLANEJADO_DET_ENC", "CES_QL_TEMPORARIO_DET_ENC", "CES_QL_EXISTENTE_DET_ENC"}
            TestSession.Sql("DELETE FROM " & t & " WHERE CodEmpresa='E20'")
        Next
        ' Each table gets two calls with the same key; the second must find the first's row, since
        ' every assert below reads one summed or replaced value.
        For tabela As Short = 1 To 3
            D_DES.pGravaEncargosDet(tabela, True, 202403, "E20", 1, "E20", "L1", "1", "E20", "C1", 100.25, "INSS")
            D_DES.pGravaEncargosDet(tabela, True, 202403, "E20", 1, "E20", "L1", "1", "E20", "C1", 50, "INSS")
        Next
        ' Tables 1 and 3 add up; table 2 (planned pass) overwrites ValorEncargoPlanejados.
        Assert.Equal(150.25, CDbl(TestSession.Valor("SELECT ValorEncargo AS v FROM CES_QL_PLANEJADO_DET_ENC WHERE CodEmpresa='E20' AND CodEncargo='INSS'")))
        Assert.Equal(150.25, CDbl(TestSession.Valor("SELECT ValorEncargo AS v FROM CES_QL_EXISTENTE_DET_ENC WHERE CodEmpresa='E20' AND CodEncargo='INSS'")))
        Assert.Equal(50.0, CDbl(TestSession.Valor("SELECT ValorEncargoPlanejados AS v FROM CES_QL_TEMPORARIO_DET_ENC WHERE CodEmpresa='E20' AND CodEncargo='INSS'")))
        Assert.Equal(0.0, CDbl(TestSession.Valor("SELECT ValorEncargo AS v FROM CES_QL_TEMPORARIO_DET_ENC WHERE CodEmpresa='E20' AND CodEncargo='INSS'")))
        ' The realised pass of the temporary table overwrites ValorEncargo.
        D_DES.pGravaEncargosDet(2, False, 202403, "E20", 1, "E20", "L1", "1", "E20", "C1", 30, "INSS")
        Assert.Equal(30.0, CDbl(TestSession.Valor("SELECT ValorEncargo AS v FROM CES_QL_TEMPORARIO_DET_ENC WHERE CodEmpresa='E20' AND CodEncargo='INSS'")))
        ' One row shows that all three calls on table 2 reached the same key.
        Assert.Equal(1, CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CES_QL_TEMPORARIO_DET_ENC WHERE CodEmpresa='E20'")))
    End Sub

    ''' <summary>
    ''' Cases by mode: 1 cuts to a whole number toward zero (2.7 to 2, -2.7 to -2); 2 rounds half up
    ''' (2.5 to 3, 2.49 to 2); 4 goes up to the next whole number (2.01 to 3) but leaves 3 and
    ''' 3.0000001 at 3; 5 goes up to a multiple of intervalo (23 to 25); 0 cuts to two decimals
    ''' (2.567 to 2.56); 6 goes up at two decimals (2.561 to 2.57); 3 rounds to two decimals (2.346
    ''' to 2.35); an unknown mode, 9, gives 0.
    ''' </summary>
    <Theory>
    <InlineData(1, 2.7, 0, 2.0)>
    <InlineData(1, -2.7, 0, -2.0)>
    <InlineData(2, 2.5, 0, 3.0)>
    <InlineData(2, 2.49, 0, 2.0)>
    <InlineData(4, 2.01, 0, 3.0)>
    <InlineData(4, 3.0, 0, 3.0)>
    <InlineData(4, 3.0000001, 0, 3.0)>
    <InlineData(5, 23.0, 5, 25.0)>
    <InlineData(5, 25.0, 5, 25.0)>
    <InlineData(0, 2.567, 0, 2.56)>
    <InlineData(6, 2.561, 0, 2.57)>
    <InlineData(6, 2.56, 0, 2.56)>
    <InlineData(3, 2.346, 0, 2.35)>
    <InlineData(9, 2.5, 0, 0.0)>
    Public Sub Arredonda_RegrasDosModos(modo As Integer, valor As Double, intervalo As Integer, esperado As Double)
        TestSession.Abre("E21")
        ' Comparing to 6 decimals absorbs binary noise in results such as 2.57 and 2.35.
        Assert.Equal(esperado, D_DES.C_fArredonda(valor, modo, CShort(intervalo)), 6)
        ' The turnover screen's name for the same rounding.
        Assert.Equal(esperado, D_Arredonda.D_fArredonda(valor, modo, CShort(intervalo)), 6)
    End Sub

End Class
