Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up of the tests: the session that the start, the sign-in and the company selection
''' would set, against the private MariaDB of tests/db.sh; and a dialog answerer that records messages.
''' </summary>
Friend Module TestSession
    Private mAberta As Boolean
    ''' <summary>Every message the program showed since the last Abre, as "title|prompt".</summary>
    Public Mensagens As New List(Of String)
    ''' <summary>The answer given to every message box.</summary>
    Public Resposta As MsgBoxResult = MsgBoxResult.Ok

    ''' <summary>Connects as D_Main does (settings, data source AVC, boot), then sets a level-0 user and the company.</summary>
    Public Sub Abre(Optional empresa As String = "001")
        If Not mAberta Then
            VBLibrary.VisualBasic6_Support.EnsureVB6LibraryInitialization()
            Assert.True(CR_f77BuscaConfiguracao())
            HConexLoginAtivo.FonteDados = "AVC"
            Assert.True(CR_f77AbreConexao(0, False, 0, False, "", ""))
            Assert.True(CR_f77BootUp())
            mAberta = True
        End If
        Mensagens.Clear()
        Resposta = MsgBoxResult.Ok
        VBLibrary.VB6Dialogs.Answerer = Function(prompt As String, style As MsgBoxStyle, title As String)
                                            Mensagens.Add(title & "|" & prompt)
                                            Return Resposta
                                        End Function
        HSIS.UsrNome = "TESTE"
        HSIS.UsrNivel = 0
        HSIS.CodEmpresa = empresa
        HSIS.NomeEmpresa = "Empresa " & empresa
        P_EmpCargo = empresa
        P_EmpLotac = empresa
        P_EmpRubrica = empresa
        P_EmpTpFolha = empresa
    End Sub

    ''' <summary>Runs SQL on the session's connection.</summary>
    Public Sub Sql(ParamArray textos() As String)
        For Each t In textos
            HSIS.BDConexao.Execute(t)
        Next
    End Sub

    ''' <summary>The column "v" of the first row of a query, Nothing when there is no row.</summary>
    Public Function Valor(texto As String) As Object
        Dim rs As ADODB.Recordset = HSIS.BDConexao.Execute(texto)
        If rs.EOF Then Return Nothing
        Return rs.Fields("v").Value
    End Function

    ''' <summary>Runs acao on the first visible window of type (or caption) nome that opens, from a timer (a modal loop keeps timers running).</summary>
    Public Sub QuandoAbrir(nome As String, acao As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If (f.GetType().Name = nome OrElse f.Text = nome) AndAlso f.Visible Then
                                       t.Stop()
                                       t.Dispose()
                                       acao(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>In the open pick list, chooses the row whose first column is codigo and presses OK.</summary>
    Public Sub EscolheNaLista(codigo As String)
        QuandoAbrir("JanelaLista", Sub(j)
                                       Dim lv As ListView = Achar(Of ListView)(j).First()
                                       lv.Items.Cast(Of ListViewItem)().First(Function(it) it.Text = codigo).Selected = True
                                       Achar(Of Button)(j).First(Function(b) b.Text = "OK").PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>The controls of type T inside pai, at any depth.</summary>
    Public Function Achar(Of T As Control)(pai As Control) As List(Of T)
        Dim lista As New List(Of T)
        For Each c As Control In pai.Controls
            If TypeOf c Is T Then lista.Add(CType(c, T))
            lista.AddRange(Achar(Of T)(c))
        Next
        Return lista
    End Function

    ''' <summary>Presses the button captioned texto in the window f.</summary>
    Public Sub Clica(f As Form, texto As String)
        Achar(Of Button)(f).First(Function(b) b.Text = texto).PerformClick()
    End Sub

    ''' <summary>A mouse click (or double-click) on a control: it raises Click (or DblClick).</summary>
    Public Sub ClicaControle(c As Control, Optional duplo As Boolean = False)
        GetType(Control).GetMethod(If(duplo, "OnDoubleClick", "OnClick"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Enter typed in a text box (its KeyPress with KeyAscii 13).</summary>
    Public Sub TeclaEnter(caixa As Control)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(caixa, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>A click on a row of a grid: the current row moves there, then the grid raises Click (or DblClick).</summary>
    Public Sub ClicaLinha(g As VBLibrary.VB6MSFlexGrid, linha As Integer, Optional duplo As Boolean = False)
        g.Row = linha
        ClicaControle(g, duplo)
    End Sub
End Module
