Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports Xunit

''' <summary>
''' The start and the main window (MDIDesenv), behind the licence: the session as sign-in would set
''' it, CR_f77BootUp, then Load6 of the MDI window, driven from a timer while its message loop runs.
''' Rows of companies T5A and T5B, users T5USR (level 0) and T5RES (level 1).
''' </summary>
Public Class MainWindowTests

    ' ---- set-up ----

    Private Shared Sub Semeia()
        ' Every row these tests can leave behind is deleted before the inserts, so a rerun after a
        ' failed test starts from the same data and does not hit duplicate keys. The options 4/6
        ' and 9/26 start absent here, and the tests that need them insert them. Only T5RES is
        ' linked to a company (T5A). T5B's descriptor row points its lotação at T5A and its cargo
        ' at T5B, which is what J2 reads back through P_EmpLotac and P_EmpCargo.
        TestSession.Sql(
            "DELETE FROM CR_EMPRESA WHERE CodEmpresa IN ('T5A','T5B')",
            "DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa IN ('T5A','T5B')",
            "DELETE FROM CR_AUDITORIA WHERE CodEmpresa IN ('T5A','T5B')",
            "DELETE FROM CR_USUARIO WHERE CodUsuario IN ('T5USR','T5RES')",
            "DELETE FROM CR_USUARIO_EMPRESA WHERE CodUsuario IN ('T5USR','T5RES')",
            "DELETE FROM CR_RECURSO_USUARIO WHERE CodUsuario IN ('T5USR','T5RES')",
            "DELETE FROM CR_HORARIO_ACESSO WHERE CodUsuario IN ('T5USR','T5RES')",
            "DELETE FROM CR_CUSTOMIZACAO WHERE Rotina LIKE 'T5%'",
            "DELETE FROM CR_OPCAO_MODULO WHERE NroModulo = 15 AND ((Grupo = 4 AND Item = 6) OR (Grupo = 9 AND Item = 26))",
            "INSERT INTO CR_EMPRESA (CodEmpresa, NomeEmpresa, TipoRestricao) VALUES ('T5A','Empresa T5A',0),('T5B','Empresa T5B',0)",
            "INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpLotac, dcrCodEmpCargo, dcrCodEmpRubrica) VALUES ('T5A','T5A','T5A','T5A'),('T5B','T5A','T5B','T5B')",
            "INSERT INTO CR_USUARIO (CodUsuario, Nivel, NomeNivel, PrivilegioNivel, Restricao) VALUES ('T5USR',0,'Administrador','LAIER',0),('T5RES',1,'Restrito','LAIER',0)",
            "INSERT INTO CR_USUARIO_EMPRESA (CodUsuario, CodEmpresa) VALUES ('T5RES','T5A')")
    End Sub

    ''' <summary>Opens the session as the start does for user T5USR (level 0) with company T5A.</summary>
    Private Shared Sub Sessao()
        ' The session is opened first and seeded second. The HSIS fields are then set as a sign-in
        ' would set them, so each test starts as T5USR at level 0.
        TestSession.Abre("T5A")
        Semeia()
        ' Module 15 is the NroModulo used by every option, customization and resource row that the
        ' tests insert or delete.
        HSIS.NroModulo = 15
        HSIS.UsrNome = "T5USR"
        HSIS.UsrNivel = 0
        HSIS.UsrPrivilegioNivel = "LAIER"
        ' J5 expects this starting value: its first recorded state is "True/True".
        HSIS.MostraTituloTBar = True
    End Sub

    ''' <summary>
    ''' Does what D_Main does behind the licence check (CR_f77BootUp, Load6(MDIDesenv)); roteiro runs
    ''' on the open window from a timer, then the window is closed (exit answered Yes). Restores the
    ''' globals the window changes (the connection it closes, FMDI, the session).
    ''' </summary>
    Private Shared Sub NaJanela(roteiro As Action(Of MDIDesenv))
        ' These globals, the user fields and the working directory are saved so that the Finally
        ' block can put them back after the window has changed them.
        Dim fmdiAntes As Object = CR77LibView.FMDI
        Dim fatorConexao As ADODB.Connection = D_DES.oFator.CR_BDConexao
        Dim dirAntes As String = Environment.CurrentDirectory
        Dim usuario As String = HSIS.UsrNome, nivel As Short = HSIS.UsrNivel, privNivel As String = HSIS.UsrPrivilegioNivel, nomeNivel As String = HSIS.UsrNomeNivel
        ' Holds the first exception raised inside the timer handlers. It is rethrown only after
        ' all cleanup, so a failed assertion in roteiro fails the test instead of being lost in
        ' the message loop.
        Dim falha As Exception = Nothing
        Dim mdi As New MDIDesenv
        ' passo polls every 100 ms until the window is shown, then runs the script once. vigia is
        ' a 45-second watchdog for a script that never returns, such as a dialog nobody answers.
        Dim passo As New Timer With {.Interval = 100}
        Dim vigia As New Timer With {.Interval = 45000}
        AddHandler passo.Tick, Sub()
                                   ' Ticks that arrive while Load6 is still building the window do
                                   ' nothing, so roteiro never sees a half-loaded form.
                                   If Not mdi.Visible Then Return
                                   ' Stopped before the script runs because the script pumps
                                   ' messages itself (Espera, dialogs). A tick that is still
                                   ' running would otherwise start roteiro a second time.
                                   passo.Stop()
                                   Try
                                       roteiro(mdi)
                                   Catch ex As Exception
                                       falha = ex
                                   End Try
                                   ' Closing the window ends the message loop that Load6 is
                                   ' running, and control returns to NaJanela's Finally block.
                                   Fecha(mdi)
                               End Sub
        AddHandler vigia.Tick, Sub()
                                   vigia.Stop()
                                   ' An earlier script failure takes priority over the timeout, so
                                   ' the real cause is the one reported.
                                   If falha Is Nothing Then falha = New TimeoutException("the main window's script did not end")
                                   ' The forms are copied to a list because closing them changes
                                   ' OpenForms. Reversing the list closes the newest form, usually
                                   ' a dialog on top, before the forms beneath it.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                       If f IsNot mdi Then f.Close()
                                   Next
                                   Fecha(mdi)
                               End Sub
        Try
            ' The boot is asserted inside the Try so that a failure still runs the restoring
            ' Finally block.
            Assert.True(CR_f77BootUp())
            ' Both timers are started before Load6 because Load6 does not return until the window
            ' closes, so nothing after it could start the script.
            passo.Start()
            vigia.Start()
            VBLibrary.VB6Methods.Load6(mdi)
        Finally
            passo.Dispose()
            vigia.Dispose()
            If Not mdi.IsDisposed Then mdi.Dispose()
            Environment.CurrentDirectory = dirAntes
            ' The exit path closes the database connection (J6 sees BDConexao become Nothing). It
            ' is reopened on data source "AVC" so that the next test has a connection.
            If HSIS.BDConexao Is Nothing Then
                HConexLoginAtivo.FonteDados = "AVC"
                Assert.True(CR_f77AbreConexao(0, False, 0, False, "", ""))
            End If
            ' The boot is run again on the restored connection. Its result is not asserted,
            ' because a failure here would hide the script's own failure.
            CR_f77BootUp()
            CR77LibView.FMDI = fmdiAntes
            D_DES.oFator.CR_BDConexao = fatorConexao
            ' The privileges and flags that the window loaded for this test's user and options are
            ' cleared, so they do not carry over into the next test. The menus test reads
            ' C_VincMovimQuadroVagas as 1 while its window is open.
            D_DES.D_Priv = Nothing
            D_DES.P_PrivFatGraus = ""
            D_DES.C_VincMovimQuadroVagas = 0
            HSIS.UsrNome = usuario : HSIS.UsrNivel = nivel : HSIS.UsrPrivilegioNivel = privNivel : HSIS.UsrNomeNivel = nomeNivel
            HSIS.MostraTituloTBar = True
        End Try
        ' ExceptionDispatchInfo rethrows the failure with its original stack trace, which points
        ' into roteiro rather than here.
        If falha IsNot Nothing Then ExceptionDispatchInfo.Capture(falha).Throw()
    End Sub

    ''' <summary>Closes the window: open children first, exit confirmed; a locked window is disposed.</summary>
    Private Shared Sub Fecha(mdi As MDIDesenv)
        ' Fecha can be reached more than once: after the script, from the watchdog, or after a
        ' script has already closed the window itself, as J6 does. A disposed window is left
        ' alone.
        If mdi.IsDisposed Then Return
        ' Yes answers the exit confirmation that the window asks for; J6 shows the question
        ' ("Confirma o encerramento do módulo?").
        TestSession.Resposta = MsgBoxResult.Yes
        ' Child forms are unloaded newest first, before the MDI window itself is unloaded.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If f IsNot mdi Then VBLibrary.VB6Methods.Unload6(f)
        Next
        VBLibrary.VB6Methods.Unload6(mdi)
        ' A locked window refuses Unload6 and stays open (J4 expects IsDisposed False after
        ' "Desbloqueie o Módulo para encerrar!"), so it is disposed directly.
        If Not mdi.IsDisposed Then mdi.Dispose()
    End Sub

    ''' <summary>Lets the message loop run until cond holds (at most segundos).</summary>
    Private Shared Function Espera(cond As Func(Of Boolean), Optional segundos As Integer = 10) As Boolean
        ' The function returns False at the deadline instead of throwing, and each caller decides
        ' whether a timeout matters. Espera(Function() False, 2) is therefore simply two seconds
        ' of pumping messages.
        Dim fim As Date = Now.AddSeconds(segundos)
        Do Until cond()
            If Now > fim Then Return False
            ' DoEvents lets timers (such as the inactivity and hour checks), dialogs and repaints
            ' run while waiting. The 20 ms sleep keeps the loop from spinning, so the default 10 s
            ' allows at most about 500 checks.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>Clicks the toolbar button with that key.</summary>
    Private Shared Sub Botao(mdi As MDIDesenv, chave As String)
        ' Toolbar.Buttons is 1-based and ToolStrip.Items is 0-based, so the button found at i is
        ' clicked as item i - 1. For example, a key matched at i = 3 clicks Items(2).
        For i As Integer = 1 To mdi.Toolbar.Buttons.Count
            If mdi.Toolbar.Buttons(i).Key = chave Then
                mdi.Toolbar.ToolStrip.Items(i - 1).PerformClick()
                Return
            End If
        Next
        ' An unknown key throws, so a misspelled key fails the test by name instead of silently
        ' doing nothing.
        Throw New ArgumentException("no button " & chave)
    End Sub

    ''' <summary>Picks "code - name" in the company panel (the user's click).</summary>
    Private Shared Sub EscolheEmpresa(mdi As MDIDesenv, codigo As String)
        ' Entries are matched on "code - " including the separator, so "T5A" cannot match an entry
        ' for a longer code that merely begins with T5A. Setting ListIndex selects the entry
        ' directly.
        For i As Integer = 0 To mdi.cbEmpresa.ListCount - 1
            If mdi.cbEmpresa.List(i).StartsWith(codigo & " - ") Then
                mdi.cbEmpresa.ListIndex = i
                Return
            End If
        Next
        Throw New ArgumentException("no company " & codigo)
    End Sub

    ''' <summary>The user's pick: opens the company list and releases the mouse on "code - name" in Mono's list.</summary>
    Private Shared Sub EscolheNaLista(mdi As MDIDesenv, codigo As String)
        ' This goes through the dropped-down list the way a mouse release would: it reaches the
        ' combo's private listbox_ctrl field (Mono's ComboBox) by reflection and raises OnMouseUp
        ' on it. This path raises the combo's Click, and J2 counts those clicks. First throws if
        ' no entry matches.
        Dim i As Integer = Enumerable.Range(0, mdi.cbEmpresa.ListCount).First(Function(k) mdi.cbEmpresa.List(k).StartsWith(codigo & " - "))
        mdi.cbEmpresa.DroppedDown = True
        Dim lista = GetType(ComboBox).GetField("listbox_ctrl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mdi.cbEmpresa)
        ' The mouse is released 5 px from the left edge, at the vertical centre of row i. For
        ' example, i = 1 with ItemHeight 13 gives y = 13 + 13 \ 2 = 19.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lista, {New MouseEventArgs(MouseButtons.Left, 1, 5, i * mdi.cbEmpresa.ItemHeight + mdi.cbEmpresa.ItemHeight \ 2, 0)})
    End Sub

    ''' <summary>
    ''' Counts audit rows of either test company whose Texto equals texto exactly. Since Semeia
    ''' deletes these rows, each test counts only what its own window wrote.
    ''' </summary>
    Private Shared Function Auditoria(texto As String) As Integer
        Return CInt(TestSession.Valor("SELECT COUNT(*) AS v FROM CR_AUDITORIA WHERE CodEmpresa IN ('T5A','T5B') AND Texto = '" & texto & "'"))
    End Function

    ''' <summary>
    ''' Returns the first visible open form of type T, or Nothing when there is none, which lets
    ''' tests assert that a screen opened or use it to unload that screen.
    ''' </summary>
    Private Shared Function Filho(Of T As Form)(mdi As MDIDesenv) As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ' ---- start ----

    <Fact>
    Public Sub J1_Inicio_conecta_identifica_e_para_na_licenca()
        ' J1 never opens the window. It follows D_Main up to the licence check, which fails in
        ' this environment, and checks that the MDI window is not created afterwards.
        Sessao()
        ' CR_f77AbreConexao replaces HSIS.BDConexao, so the session's connection is kept here. The
        ' Finally block closes the new connection and puts the old one back.
        Dim conexao As ADODB.Connection = HSIS.BDConexao
        Try
            ' The steps of D_Main.Main for the command line /AVC/1/T5RES/1.
            Assert.True(CR_f77BuscaConfiguracao())
            HConexLoginAtivo.FonteDados = "AVC"
            ' The command line carries two-digit fields, so "01" is built here. The login reads it
            ' as 1, as the NroEstacao and UsrNivel assertions show.
            HConexLoginAtivo.NroEstacao = "0" & "1"
            HConexLoginAtivo.UserID = "T5RES"
            HConexLoginAtivo.UsrNivel = "0" & "1"
            Assert.True(CR_f77AbreConexao(0, False, 0, False, "", ""))
            Assert.Equal(CShort(DAO_BANCO_TIPO.MYSQL), HSIS.BDClasse)
            ' Login takes T5RES from HConexLoginAtivo and fills the HSIS user fields from that
            ' user's seeded CR_USUARIO row: level 1 and privilege LAIER.
            Assert.True(CR_f77Login(False, False, ""))
            Assert.Equal("T5RES", HSIS.UsrNome)
            Assert.Equal(1S, HSIS.UsrNivel)
            Assert.Equal(1S, HSIS.NroEstacao)
            Assert.Equal("LAIER", HSIS.UsrPrivilegioNivel)

            Assert.False(CR_f77VerificaLicenca(0, 0))
            ' Each TestSession.Mensagens entry reads "title|text", so this matches any message
            ' titled "Licença".
            Assert.Contains(TestSession.Mensagens, Function(m) m.StartsWith("Licença|"))
            Assert.DoesNotContain(VBLibrary.VisualBasic6_Support.Forms6, Function(f) TypeOf f Is MDIDesenv)
        Finally
            HSIS.BDConexao.Close()
            HSIS.BDConexao = conexao
            ' The login fields are cleared so that no later sign-in or boot picks up T5RES from
            ' this test.
            HConexLoginAtivo.UserID = ""
            HConexLoginAtivo.UsrNivel = ""
            HConexLoginAtivo.NroEstacao = ""
            HSIS.NroEstacao = 0
        End Try
    End Sub

    ' ---- select company ----

    <Fact>
    Public Sub J2_Selecao_de_empresa()
        ' The strings built inside the window are compared after NaJanela returns, so a failed
        ' Assert fails only after the window has been closed and the globals restored.
        Sessao()
        Dim inicio As String = "", depois As String = "", recusa As String = "", fecha As String = "", repete As String = ""
        NaJanela(Sub(mdi)
                     Dim cliques As Integer = 0
                     AddHandler mdi.cbEmpresa.Click, Sub() cliques += 1
                     ' Before a company is picked, the company panel is visible, Cadastros is
                     ' disabled and panel 3 shows "ATIVO".
                     inicio = mdi.picSelEmp.Visible & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.stBar.Panels(3).Text
                     EscolheNaLista(mdi, "T5B")
                     ' Picking T5B sets the company globals from the seed: cargo T5B and lotação
                     ' T5A come from T5B's EMPRESA_DESCRITOR row. Panel 2 shows "T5B-Empresa T5B",
                     ' the panel hides and the menus and DESCRICAO button become enabled.
                     depois = HSIS.CodEmpresa & "|" & HSIS.NomeEmpresa & "|" & P_EmpCargo & "|" & P_EmpLotac & "|" & mdi.stBar.Panels(2).Text & "|" &
                              mdi.picSelEmp.Visible & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.Toolbar.Buttons("DESCRICAO").Enabled

                     ' With a child form open the selection is refused (message 725).
                     mdi.mnuLotOpc(2).PerformClick()
                     Assert.NotNull(Filho(Of f77EncargosLotacao)(mdi))
                     ' Cleared so that recusa holds only the refusal message.
                     TestSession.Mensagens.Clear()
                     Botao(mdi, "EMPRESA")
                     recusa = String.Join(";", TestSession.Mensagens) & "|" & mdi.picSelEmp.Visible & "|" & HSIS.CodEmpresa
                     ' The child is unloaded before the panel is reopened; otherwise the next
                     ' selection would be refused the same way.
                     VBLibrary.VB6Methods.Unload6(Filho(Of f77EncargosLotacao)(mdi))

                     ' Arq 0 shows the panel again; cmdFecha closes it leaving only EMPRESA enabled.
                     mdi.mnuArqOpc(0).PerformClick()
                     ' Reopening the panel disables Cadastros while it is shown ("True|False").
                     fecha = mdi.picSelEmp.Visible & "|" & mdi.mnuCadastros.Enabled
                     ' Setting Value to True presses cmdFecha. Afterwards only EMPRESA stays
                     ' enabled: panel False, EMPRESA True, Cadastros False, DESCRICAO False.
                     mdi.cmdFecha.Value = True
                     fecha &= "|" & mdi.picSelEmp.Visible & "|" & mdi.Toolbar.Buttons("EMPRESA").Enabled & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.Toolbar.Buttons("DESCRICAO").Enabled

                     ' Picking the company already selected loads it again: the menus come back.
                     mdi.mnuArqOpc(0).PerformClick()
                     EscolheNaLista(mdi, "T5B")
                     ' cliques is 2, one Click per EscolheNaLista. The repeated pick of T5B still
                     ' hides the panel and re-enables the menus.
                     repete = cliques & "|" & mdi.picSelEmp.Visible & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.Toolbar.Buttons("DESCRICAO").Enabled & "|" & HSIS.CodEmpresa
                 End Sub)
        Assert.Equal("True|False|ATIVO", inicio)
        Assert.Equal("T5B|Empresa T5B|T5B|T5A|T5B-Empresa T5B|False|True|True", depois)
        Assert.Equal("Seleção|Favor fechar quaisquer telas abertas, antes de alterar a seleção de Empresa.|False|T5B", recusa)
        Assert.Equal("True|False|False|True|False|False", fecha)
        Assert.Equal("2|False|True|True|T5B", repete)
    End Sub

    ' ---- change password ----

    <Fact>
    Public Sub J3_Troca_de_senha_registra_na_auditoria()
        Sessao()
        Dim cancelada As Integer = -1, confirmada As Integer = -1
        NaJanela(Sub(mdi)
                     ' A company is picked first because the menus stay disabled until then.
                     EscolheEmpresa(mdi, "T5A")
                     ' The handler for the "Troca de Senha" dialog is registered before the menu
                     ' click that opens it.
                     QuandoAbrir("Troca de Senha", Sub(f) Clica(f, "Cancelar"))
                     mdi.mnuArqOpc(2).PerformClick()
                     ' Cancelling writes no audit row (0). Confirming writes exactly one (1), and
                     ' the final query finds it under T5USR.
                     cancelada = Auditoria("Troca de Senha")
                     QuandoAbrir("Troca de Senha", Sub(f) Clica(f, "OK"))
                     mdi.mnuArqOpc(2).PerformClick()
                     confirmada = Auditoria("Troca de Senha")
                 End Sub)
        Assert.Equal(0, cancelada)
        Assert.Equal(1, confirmada)
        Assert.Equal("T5USR", TestSession.Valor("SELECT CodUsuario AS v FROM CR_AUDITORIA WHERE CodEmpresa = 'T5A' AND Texto = 'Troca de Senha'"))
    End Sub

    ' ---- lock / unlock ----

    <Fact>
    Public Sub J4_Bloqueia_e_desbloqueia_o_modulo()
        Sessao()
        Dim comFilho As String = "", bloqueado As String = "", aoFechar As String = "", desbloqueado As String = ""
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     mdi.mnuLotOpc(2).PerformClick()
                     TestSession.Mensagens.Clear()
                     ' Locking with a child form open is refused ("Feche todas as telas...") and
                     ' panel 3 stays "ATIVO".
                     mdi.mnuArqOpc(3).PerformClick()
                     comFilho = String.Join(";", TestSession.Mensagens) & "|" & mdi.stBar.Panels(3).Text
                     VBLibrary.VB6Methods.Unload6(Filho(Of f77EncargosLotacao)(mdi))

                     ' Locking succeeds once no child is open: the caption becomes "&Desbloqueia
                     ' Módulo..." and Cadastros, Arq 0 and EMPRESA are all disabled.
                     mdi.mnuArqOpc(3).PerformClick()
                     bloqueado = mdi.stBar.Panels(3).Text & "|" & mdi.mnuArqOpc(3).Caption & "|" & mdi.mnuCadastros.Enabled & "|" &
                                 mdi.mnuArqOpc(0).Enabled & "|" & mdi.Toolbar.Buttons("EMPRESA").Enabled
                     TestSession.Mensagens.Clear()
                     ' Yes is preset so that the window staying open can only be caused by the
                     ' lock and not by a No answer to the exit confirmation.
                     TestSession.Resposta = MsgBoxResult.Yes
                     VBLibrary.VB6Methods.Unload6(mdi)
                     aoFechar = String.Join(";", TestSession.Mensagens) & "|" & mdi.IsDisposed

                     ' Confirming the unlock dialog brings back "ATIVO", the lock caption and the
                     ' disabled menus.
                     QuandoAbrir("Desbloqueio do Módulo", Sub(f) Clica(f, "OK"))
                     mdi.mnuArqOpc(3).PerformClick()
                     desbloqueado = mdi.stBar.Panels(3).Text & "|" & mdi.mnuArqOpc(3).Caption & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.mnuArqOpc(0).Enabled
                 End Sub)
        Assert.Equal("Seleção|Feche todas as telas para bloquear o Módulo!|ATIVO", comFilho)
        Assert.Equal("BLOQUEADO|&Desbloqueia Módulo...|False|False|False", bloqueado)
        Assert.Equal("Aviso|Desbloqueie o Módulo para encerrar!|False", aoFechar)
        Assert.Equal("ATIVO|&Bloqueia Módulo...|True|True", desbloqueado)
    End Sub

    ' ---- toolbar titles ----

    <Fact>
    Public Sub J5_Mostra_titulos_da_toolbar_alterna()
        Sessao()
        Dim estados As New List(Of String)
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     ' Each click flips both the menu check and HSIS.MostraTituloTBar, starting
                     ' from True as set by Sessao, so two clicks give True, False, True.
                     estados.Add(mdi.mnuArqOpc(4).Checked & "/" & HSIS.MostraTituloTBar)
                     mdi.mnuArqOpc(4).PerformClick()
                     estados.Add(mdi.mnuArqOpc(4).Checked & "/" & HSIS.MostraTituloTBar)
                     mdi.mnuArqOpc(4).PerformClick()
                     estados.Add(mdi.mnuArqOpc(4).Checked & "/" & HSIS.MostraTituloTBar)
                 End Sub)
        Assert.Equal({"True/True", "False/False", "True/True"}, estados.ToArray())
    End Sub

    ' ---- exit ----

    <Fact>
    Public Sub J6_Sair_pede_confirmacao_e_fecha_a_conexao()
        Sessao()
        Dim nao As String = "", sim As String = ""
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     TestSession.Mensagens.Clear()
                     ' With No, the exit is cancelled: the window stays and the connection stays
                     ' open.
                     TestSession.Resposta = MsgBoxResult.No
                     mdi.mnuArqOpc(6).PerformClick()
                     nao = String.Join(";", TestSession.Mensagens) & "|" & mdi.IsDisposed & "|" & (HSIS.BDConexao IsNot Nothing)
                     TestSession.Resposta = MsgBoxResult.Yes
                     ' With Yes, the SAI button disposes the window and sets BDConexao to Nothing.
                     ' This is why NaJanela reconnects, and why the later Fecha returns at once.
                     Botao(mdi, "SAI")
                     sim = mdi.IsDisposed & "|" & (HSIS.BDConexao Is Nothing)
                 End Sub)
        Assert.Equal("Encerramento|Confirma o encerramento do módulo?|False|True", nao)
        Assert.Equal("True|True", sim)
    End Sub

    ' ---- calendar ----

    <Fact>
    Public Sub J7_Calendario_devolve_a_data_escolhida()
        Sessao()
        ' The date global is cleared before and after the test, so a leftover date cannot pass it
        ' and this date does not leak into other tests.
        I_dArgRet = Nothing
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     QuandoAbrir("Calendário", Sub(f)
                                                   ' The dialog's first MonthCalendar is set to 17 May
                                                   ' 2024 and confirmed. The calendar hands the chosen
                                                   ' date back through I_dArgRet.
                                                   Achar(Of MonthCalendar)(f).First().SetDate(New Date(2024, 5, 17))
                                                   Clica(f, "OK")
                                               End Sub)
                     Botao(mdi, "CALENDAR")
                 End Sub)
        Assert.Equal(New Date(2024, 5, 17), I_dArgRet)
        I_dArgRet = Nothing
    End Sub

    ' ---- calculator ----

    Private Shared Function Calculadoras() As List(Of Integer)
        ' Each numeric directory under /proc is a process id, and its cmdline file names the
        ' command. Processes whose command line contains "calc.exe" are listed. A process that
        ' ends between the listing and the read throws, and is skipped.
        Dim lista As New List(Of Integer)
        For Each d As String In IO.Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Not Integer.TryParse(IO.Path.GetFileName(d), pid) Then Continue For
            Try
                If IO.File.ReadAllText(IO.Path.Combine(d, "cmdline")).Contains("calc.exe") Then lista.Add(pid)
            Catch ex As Exception
            End Try
        Next
        Return lista
    End Function

    Private Shared Function Executavel(arquivo As String) As Boolean
        ' Runs the POSIX test -x command, which exits with 0 only when the file exists and is
        ' executable. UseShellExecute False starts it directly, without the shell.
        Dim p As Process = Process.Start(New ProcessStartInfo("test", "-x """ & arquivo & """") With {.UseShellExecute = False})
        p.WaitForExit()
        Return p.ExitCode = 0
    End Function

    ''' <summary>
    ''' The calculator processes that were running before the test are excluded by Except, so only
    ''' processes started by the CALC button are counted.
    ''' </summary>
    <Fact>
    Public Sub J8_Calculadora_inicia_uma_vez()
        Sessao()
        Dim antes As List(Of Integer) = Calculadoras()
        Dim executando As Boolean, abertas1 As Integer = -1, abertas2 As Integer = -1
        Try
            NaJanela(Sub(mdi)
                         ' Shell("calc.exe") looks in the current directory, so it is set to the
                         ' test binaries' folder. NaJanela puts the previous directory back
                         ' afterwards.
                         Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                         ' Under Mono, Shell finds a program in the current directory only when it has the exec bit.
                         Assert.True(Executavel(IO.Path.Combine(Environment.CurrentDirectory, "calc.exe")), "calc.exe next to the program is not executable: Shell(""calc.exe"") cannot start it")
                         EscolheEmpresa(mdi, "T5A")
                         Botao(mdi, "CALC")
                         ' Waits up to 20 s for the calculator to be reported as running, then
                         ' counts the new calculator processes, which should be exactly 1.
                         executando = Espera(Function() CR77LibWAPI.CR_f76Executando("Calculadora"), 20)
                         abertas1 = Calculadoras().Except(antes).Count()
                         Botao(mdi, "CALC")
                         ' A second click followed by 2 seconds of pumping should leave the count
                         ' at 1: a running calculator is not started again.
                         Espera(Function() False, 2)
                         abertas2 = Calculadoras().Except(antes).Count()
                     End Sub)
        Finally
            ' Every calculator that was started is killed even when an assertion fails. A Kill
            ' that fails because the process has already ended is ignored.
            For Each pid In Calculadoras().Except(antes)
                Try
                    Process.GetProcessById(pid).Kill()
                Catch ex As Exception
                End Try
            Next
        End Try
        Assert.True(executando)
        Assert.Equal(1, abertas1)
        Assert.Equal(1, abertas2)
    End Sub

    ' ---- help, about, recorder, special reports ----

    <Fact>
    Public Sub J9_Ajuda_abre_o_arquivo_de_ajuda()
        Sessao()
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     TestSession.Mensagens.Clear()
                     ' The help button reports its file in a message titled "Ajuda" that names
                     ' CRAvc77.chm.
                     Botao(mdi, "AJUDA")
                 End Sub)
        Assert.Contains(TestSession.Mensagens, Function(m) m.StartsWith("Ajuda|Arquivo de ajuda: ") AndAlso m.Contains("CRAvc77.chm"))
    End Sub

    <Fact>
    Public Sub J10_Sobre_mostra_a_sessao()
        Sessao()
        Dim texto As String = Nothing
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     ' The dialog's label texts are joined with line feeds, so the assertions can
                     ' look for the user, company and data source anywhere among them.
                     QuandoAbrir("Informações da Sessão", Sub(f)
                                                              texto = String.Join(vbLf, Achar(Of Label)(f).Select(Function(l) l.Text))
                                                              Clica(f, "OK")
                                                          End Sub)
                     mdi.mnuAjuOpc(2).PerformClick()
                 End Sub)
        Assert.NotNull(texto)
        Assert.Contains("Usuário: T5USR", texto)
        Assert.Contains("Empresa: T5A - Empresa T5A", texto)
        Assert.Contains("Fonte de dados: AVC", texto)
    End Sub

    <Fact>
    Public Sub J11_Gravador_de_tela_e_opcao_que_esconde_o_botao()
        Sessao()
        Dim visivel As Boolean
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     ' The screen-recorder button is read as Available while option 9/26 is
                     ' absent, since Semeia deletes it.
                     visivel = mdi.Toolbar_Button99.Available
                     TestSession.Mensagens.Clear()
                     Botao(mdi, "GRAVATELA")
                 End Sub)
        Assert.True(visivel)
        Assert.Contains(TestSession.Mensagens, Function(m) m.StartsWith("Gravador de Tela|"))

        ' Module option 9/26 = "1" hides the button.
        TestSession.Sql("INSERT INTO CR_OPCAO_MODULO (NroModulo, Grupo, Item, Valor) VALUES (15, 9, 26, '1')")
        Try
            NaJanela(Sub(mdi) visivel = mdi.Toolbar_Button99.Available)
        Finally
            ' Deleted in Finally so that the option cannot hide the button in other tests'
            ' windows.
            TestSession.Sql("DELETE FROM CR_OPCAO_MODULO WHERE NroModulo = 15 AND Grupo = 9 AND Item = 26")
        End Try
        Assert.False(visivel)
    End Sub

    <Fact>
    Public Sub J14_Relatorios_especiais_abre_o_dialogo()
        Sessao()
        Dim aberto As Boolean
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     mdi.mnuRelOpc(2).PerformClick()
                     ' The dialog is found by its title. It is closed only if it opened, so that
                     ' NaJanela can close the MDI window.
                     Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Text = "Relatórios Especiais" AndAlso x.Visible)
                     aberto = f IsNot Nothing
                     If aberto Then Clica(f, "Fechar")
                 End Sub)
        Assert.True(aberto)
    End Sub

    ' ---- customizations ----

    <Fact>
    Public Sub J12_Customizacao_vira_item_de_menu_e_executa()
        Sessao()
        ' The customization row becomes the first custom menu item, with Text taken from Titulo
        ' and Tag from Rotina. Cleanup matches Semeia's LIKE 'T5%'.
        TestSession.Sql("INSERT INTO CR_CUSTOMIZACAO (NroModulo, Ordem, Titulo, Rotina) VALUES (15, 1, 'Rotina T5', 'T5ROTINA')")
        Dim item As String = ""
        Try
            NaJanela(Sub(mdi)
                         EscolheEmpresa(mdi, "T5A")
                         item = mdi.mnuCustomOpc(0).Text & "|" & CStr(mdi.mnuCustomOpc(0).Tag)
                         TestSession.Mensagens.Clear()
                         mdi.mnuCustomOpc(0).PerformClick()
                     End Sub)
        Finally
            TestSession.Sql("DELETE FROM CR_CUSTOMIZACAO WHERE Rotina LIKE 'T5%'")
        End Try
        Assert.Equal("Rotina T5|T5ROTINA", item)
        Assert.Contains(TestSession.Mensagens, Function(m) m.StartsWith("Customização|") AndAlso m.Contains("T5ROTINA"))
        ' Running the item both shows a "Customização" message naming the routine and writes one
        ' audit row with the routine's name.
        Assert.Equal(1, Auditoria("Customização executada: T5ROTINA"))
    End Sub

    ' ---- factors and grades ----

    <Fact>
    Public Sub J13_Fatores_e_graus_inclui_um_grau()
        Sessao()
        ' Rows are deleted child first (grau, fator, grupo) and inserted parent first, so that the
        ' group exists before its factor.
        TestSession.Sql("DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator = 'T5G'",
                        "DELETE FROM CAD_FATOR WHERE CodGrupoFator = 'T5G'",
                        "DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator = 'T5G'",
                        "INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('T5G','Grupo T5')",
                        "INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES ('T5G','T5F','Fator T5')")
        Dim graus As String = ""
        Try
            NaJanela(Sub(mdi)
                         EscolheEmpresa(mdi, "T5A")
                         QuandoAbrir("Fatores e Graus",
                                     Sub(f)
                                         ' Selecting group T5G in the combo loads its factors. The
                                         ' two lists are then told apart by their first column
                                         ' header.
                                         Dim cb As ComboBox = Achar(Of ComboBox)(f).First()
                                         For i As Integer = 0 To cb.Items.Count - 1
                                             If cb.Items(i).ToString().StartsWith("T5G - ") Then cb.SelectedIndex = i
                                         Next
                                         Dim lvFator As ListView = Achar(Of ListView)(f).First(Function(l) l.Columns(0).Text = "Fator")
                                         Dim lvGrau As ListView = Achar(Of ListView)(f).First(Function(l) l.Columns(0).Text = "Grau")
                                         ' Selecting factor T5F, the only factor of T5G, is what a
                                         ' new grade is added to.
                                         lvFator.Items(0).Selected = True
                                         QuandoAbrir("Novo grau", Sub(g)
                                                                      ' The text boxes are filled in the order Achar
                                                                      ' returns them: order 1, 25 points, description
                                                                      ' "Grau um".
                                                                      Dim caixas As List(Of TextBox) = Achar(Of TextBox)(g)
                                                                      caixas(0).Text = "1"
                                                                      caixas(1).Text = "25"
                                                                      caixas(2).Text = "Grau um"
                                                                      Clica(g, "OK")
                                                                  End Sub)
                                         Clica(f, "Novo grau")
                                         ' The grade list is read right after the dialog closes,
                                         ' as "order/points/description" per row.
                                         graus = String.Join(";", lvGrau.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(0).Text & "/" & x.SubItems(1).Text & "/" & x.SubItems(2).Text))
                                         Clica(f, "Fechar")
                                     End Sub)
                         mdi.mnuCadOpc(0).PerformClick()
                     End Sub)
            ' The assertions sit inside Try so that the T5G rows are deleted even when a check
            ' fails.
            Assert.Equal("1/25/Grau um", graus)
            Assert.Equal(25, CInt(TestSession.Valor("SELECT NumeroPontos AS v FROM CAD_GRAU_FATOR WHERE CodGrupoFator = 'T5G' AND CodFator = 'T5F' AND OrdemGrau = 1")))
        Finally
            TestSession.Sql("DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator = 'T5G'",
                            "DELETE FROM CAD_FATOR WHERE CodGrupoFator = 'T5G'",
                            "DELETE FROM CAD_GRUPO_FATOR WHERE CodGrupoFator = 'T5G'")
        End Try
    End Sub

    ' ---- inactivity lock ----

    ''' <summary>Moves the stand-in's last-input time back, as if nobody had touched keyboard or mouse for that long.</summary>
    Private Shared Sub SemEntradaHa(segundos As Integer)
        ' Writes the private static mUltimaEntrada as TickCount minus the given seconds in
        ' milliseconds. For example, 36000 s sets it 36,000,000 ms back, and 0 sets it to now.
        Dim t As Type = GetType(CR77LibWAPI.CR77LibWAPIGeral)
        t.GetField("mUltimaEntrada", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Environment.TickCount - segundos * 1000)
    End Sub

    <Fact>
    Public Sub J15_Inatividade_bloqueia_e_login_desbloqueia()
        Sessao()
        Dim noBloqueio As String = "", depois As String = ""
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     ' Sets the inactivity limit low, so the 10 hours of idle time set below is
                     ' well past it.
                     I_TempoMaxInatividade = 1
                     QuandoAbrir("Desbloqueio do Módulo",
                                 Sub(f)
                                     ' Captured while the window is locked: "BLOQUEADO", Cadastros
                                     ' and Exit disabled, and one audit row for the inactivity
                                     ' lock.
                                     noBloqueio = mdi.stBar.Panels(3).Text & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.mnuArqOpc(6).Enabled & "|" &
                                                  Auditoria("Módulo bloqueado por limite do tempo de inatividade")
                                     ' The last-input time is reset to now before OK. Otherwise
                                     ' the next check would find the window still idle and lock it
                                     ' again.
                                     SemEntradaHa(0)
                                     Clica(f, "OK")
                                 End Sub)
                     ' Ten hours without input: more idle seconds than a Short holds.
                     SemEntradaHa(36000)
                     ' Waits for the lock; the handler may already have run by the time the status
                     ' is read.
                     Espera(Function() mdi.stBar.Panels(3).Text = "BLOQUEADO" OrElse noBloqueio <> "")
                     ' Waits until the unlock dialog has run and the status is back to "ATIVO".
                     Espera(Function() noBloqueio <> "" AndAlso mdi.stBar.Panels(3).Text = "ATIVO")
                     ' After the unlock the menus return, one "Módulo desbloqueado" audit row
                     ' exists and the user is still T5USR.
                     depois = mdi.stBar.Panels(3).Text & "|" & mdi.mnuCadastros.Enabled & "|" & mdi.mnuArqOpc(6).Enabled & "|" &
                              Auditoria("Módulo desbloqueado") & "|" & HSIS.UsrNome
                 End Sub)
        Assert.Equal("BLOQUEADO|False|False|1", noBloqueio)
        Assert.Equal("ATIVO|True|True|1|T5USR", depois)
    End Sub

    <Fact>
    Public Sub Regra_horario_restrito_bloqueia_so_fora_do_horario()
        Sessao()
        ' Switches to the seeded level-1 user T5RES. The test inserts a single access-hours row
        ' for it, with day 0 and times 00:00:00 to 23:59:59.
        HSIS.UsrNome = "T5RES"
        HSIS.UsrNivel = 1
        TestSession.Sql("INSERT INTO CR_HORARIO_ACESSO (CodUsuario, DiaSemana, HoraInicio, HoraFim) VALUES ('T5RES', 0, '00:00:00', '23:59:59')")
        Dim dentro As String = "", noBloqueio As String = ""
        Try
            NaJanela(Sub(mdi)
                         EscolheEmpresa(mdi, "T5A")
                         QuandoAbrir("Desbloqueio do Módulo",
                                     Sub(f)
                                         noBloqueio = mdi.stBar.Panels(3).Text & "|" & Auditoria("Módulo bloqueado por entrada em horário restrito")
                                         ' The hour check is turned off before confirming the
                                         ' unlock, so the window is not locked again by the same
                                         ' narrowed hours.
                                         I_RestricaoHorario = 0
                                         Clica(f, "OK")
                                     End Sub)
                         ' Turns the hour check on. The handler above turns it off again once the
                         ' lock has happened.
                         I_RestricaoHorario = 1
                         ' Inside the allowed hours, without an inactivity limit: no lock.
                         Espera(Function() noBloqueio <> "", 3)
                         dentro = mdi.stBar.Panels(3).Text & "|" & noBloqueio
                         ' Outside them: locked, then unlocked by the login.
                         TestSession.Sql("UPDATE CR_HORARIO_ACESSO SET HoraFim = '00:00:01' WHERE CodUsuario = 'T5RES'")
                         Espera(Function() noBloqueio <> "" AndAlso mdi.stBar.Panels(3).Text = "ATIVO")
                     End Sub)
        Finally
            TestSession.Sql("DELETE FROM CR_HORARIO_ACESSO WHERE CodUsuario = 'T5RES'")
        End Try
        Assert.Equal("ATIVO|", dentro)
        Assert.Equal("BLOQUEADO|1", noBloqueio)
        Assert.Equal(1, Auditoria("Módulo desbloqueado"))
    End Sub

    ' ---- menus and toolbar open the screens ----

    <Fact>
    Public Sub Menus_e_toolbar_abrem_as_telas()
        Sessao()
        ' Option 4/6 = '1' makes the vacancy item mnuLotOpc(10) available and sets
        ' C_VincMovimQuadroVagas to 1, which is read back as "True|1".
        TestSession.Sql("INSERT INTO CR_OPCAO_MODULO (NroModulo, Grupo, Item, Valor) VALUES (15, 4, 6, '1')")
        Dim abertas As New List(Of String)
        Dim quadroVagas As String = "", alturas As String = ""
        Try
            NaJanela(Sub(mdi)
                         EscolheEmpresa(mdi, "T5A")
                         quadroVagas = mdi.mnuLotOpc(10).Available & "|" & D_DES.C_VincMovimQuadroVagas
                         Dim passos As New List(Of KeyValuePair(Of String, Action)) From {
                             New KeyValuePair(Of String, Action)("f77QLControle", Sub() mdi.mnuLotOpc(0).PerformClick()),
                             New KeyValuePair(Of String, Action)("f77CargoDescricaoNovo", Sub() Botao(mdi, "DESCRICAO")),
                             New KeyValuePair(Of String, Action)("f77Competencia", Sub() mdi.mnuCadOpc(2).PerformClick()),
                             New KeyValuePair(Of String, Action)("f77DistribuicaoSalarial", Sub() Botao(mdi, "DISTRIBUICAO")),
                             New KeyValuePair(Of String, Action)("f77EncargosLotacao", Sub() mdi.mnuLotOpc(2).PerformClick()),
                             New KeyValuePair(Of String, Action)("f77EncargosFilial", Sub() mdi.mnuLotOpc(3).PerformClick()),
                             New KeyValuePair(Of String, Action)("f77QLPlanejado", Sub() Botao(mdi, "QLPLANEJADO")),
                             New KeyValuePair(Of String, Action)("f77QLExistente", Sub() Botao(mdi, "QLEXISTENTE")),
                             New KeyValuePair(Of String, Action)("f77Rotatividade", Sub() mdi.mnuLotOpc(6).PerformClick()),
                             New KeyValuePair(Of String, Action)("f76Organograma", Sub() Botao(mdi, "ORGANOGRAMA")),
                             New KeyValuePair(Of String, Action)("f77QuadroVagas", Sub() mdi.mnuLotOpcQdrVagas(0).PerformClick()),
                             New KeyValuePair(Of String, Action)("f77GeracaoQuadroVagas", Sub() mdi.mnuLotOpcQdrVagas(1).PerformClick())}
                         For Each p In passos
                             p.Value.Invoke()
                             ' Each screen is found by its type name among the visible forms. A
                             ' step whose screen does not open is left out of abertas, and the
                             ' final array comparison catches it.
                             Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = p.Key AndAlso x.Visible)
                             If f IsNot Nothing Then
                                 abertas.Add(p.Key)
                                 ' The grid (at least its designed 333 px) and the tree fill their forms.
                                 If TypeOf f Is f77QLExistente Then
                                     Dim q = DirectCast(f, f77QLExistente)
                                     ' The heights are in twips, 15 per pixel, so the designed 333
                                     ' px is 4995. The grid must reach ScaleHeight less its Top
                                     ' and a 120-twip margin. For example, ScaleHeight 7000 with
                                     ' Top 500 gives 6380.
                                     alturas &= (q.grQLE.Height >= 333 * 15 AndAlso q.grQLE.Height = q.ScaleHeight - q.grQLE.Top - 120) & "|"
                                 ElseIf TypeOf f Is F76Organograma Then
                                     Dim o = DirectCast(f, F76Organograma)
                                     ' This appends no separator, so the two checks together read
                                     ' "True|True".
                                     alturas &= (o.TVOrg.Height > 0 AndAlso o.TVOrg.Height = o.ScaleHeight - (o.TVOrg.Top + 120))
                                 End If
                                 ' No answers any question a screen asks while it is unloaded. Ok
                                 ' is then set back for the next step, and Dispose catches a
                                 ' screen that Unload6 left open.
                                 TestSession.Resposta = MsgBoxResult.No
                                 VBLibrary.VB6Methods.Unload6(f)
                                 If Not f.IsDisposed Then f.Dispose()
                                 TestSession.Resposta = MsgBoxResult.Ok
                             End If
                         Next
                     End Sub)
        Finally
            TestSession.Sql("DELETE FROM CR_OPCAO_MODULO WHERE NroModulo = 15 AND Grupo = 4 AND Item = 6")
        End Try
        Assert.Equal("True|1", quadroVagas)
        Assert.Equal("True|True", alturas)
        Assert.Equal({"f77QLControle", "f77CargoDescricaoNovo", "f77Competencia", "f77DistribuicaoSalarial", "f77EncargosLotacao", "f77EncargosFilial",
                      "f77QLPlanejado", "f77QLExistente", "f77Rotatividade", "f76Organograma", "f77QuadroVagas", "f77GeracaoQuadroVagas"}, abertas.ToArray())
    End Sub

    ' ---- privilege gating ----

    <Fact>
    Public Sub Regra_usuario_restrito_perde_os_itens_sem_direito()
        Sessao()
        HSIS.UsrNome = "T5RES"
        HSIS.UsrNivel = 1
        ' The test gives T5RES privilege 'L' on four resources and an empty privilege on QLEXISTE.
        ' The expected pattern below shows which menu items and buttons each of these rows
        ' disables.
        TestSession.Sql("INSERT INTO CR_RECURSO_USUARIO (NroModulo, CodUsuario, CodRecurso, Privilegio) VALUES " &
                        "(15,'T5RES','COMPET','L'),(15,'T5RES','FATGRAU','L'),(15,'T5RES','QDRVAGASINI','L'),(15,'T5RES','CRGDESCR','L'),(15,'T5RES','QLEXISTE','')")
        Dim estado As String = "", priv As String = ""
        NaJanela(Sub(mdi)
                     EscolheEmpresa(mdi, "T5A")
                     estado = String.Join("|", New Object() {mdi.mnuCadastros.Enabled, mdi.mnuCadOpc_000.Enabled, mdi.mnuCadOpc_002.Enabled,
                                                mdi.mnuCrgOpc_000.Enabled, mdi.Toolbar.Buttons("DESCRICAO").Enabled, mdi.mnuCrgOpc_002.Enabled,
                                                mdi.mnuLotOpc_005.Enabled, mdi.Toolbar.Buttons("QLEXISTENTE").Enabled, mdi.mnuLotOpc_000.Enabled,
                                                mdi.mnuLotOpcQdrVagas_000.Enabled, mdi.mnuLotOpcQdrVagas_001.Enabled, mdi.mnuLotOpc_010.Enabled})
                     ' Competencias and GerQuadroVagas read the seeded 'L'. QuadroVagas has no row
                     ' here and reads "LAIER", the PrivilegioNivel seeded for T5RES.
                     priv = D_DES.D_Priv.Competencias & "|" & D_DES.D_Priv.GerQuadroVagas & "|" & D_DES.D_Priv.QuadroVagas
                 End Sub)
        TestSession.Sql("DELETE FROM CR_RECURSO_USUARIO WHERE CodUsuario = 'T5RES'")
        ' Cadastros on; Fatores e Graus off (FATGRAU read only); Competências off (COMPET read only); Descrição and its button off; Distribuição on;
        ' QL Existente and its button off; Situação on; Quadro de Vagas on, Geração Quadro Inicial off, parent on.
        Assert.Equal("True|False|False|False|False|True|False|False|True|True|False|True", estado)
        Assert.Equal("L|L|LAIER", priv)
    End Sub

End Class
