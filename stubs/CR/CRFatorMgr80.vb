' Stand-in for the maker's factor/grade manager CRFatorMgr80.CRGerenciadorFatores: picks a factor and grade (CAD_FATOR, CAD_GRAU_FATOR) or maintains them in a plain window.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRFatorMgr80

    Public Enum crEnumFATORModo
        Manutencao = 0
        BUSCA = 1
        TPFTR_ENQUADRAMENTO = 2
    End Enum

    ''' <summary>
    ''' Factor manager over CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo), CAD_FATOR (CodGrupoFator,
    ''' CodFator, DenominacaoFator) and the stand-in's grades table CAD_GRAU_FATOR (CodGrupoFator,
    ''' CodFator, OrdemGrau, NumeroPontos, DescricaoGrau).
    ''' </summary>
    Public Class CRGerenciadorFatores

        Public Property CR_BDClasse As Short
        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_DirRoot As String = ""
        Public Property CR_MostraTitulo As Boolean
        Public Property CR_ModoOperacao As crEnumFATORModo
        Public Property CR_CodGrupoFator As String = ""

        Public Property CR_CodFator As String = ""
        Public Property CR_DenominacaoFator As String = ""
        Public Property CR_OrdemGrau As Short
        Public Property CR_NumeroPontos As Integer

        Private ReadOnly Property Conexao As ADODB.Connection
            Get
                If CR_BDConexao IsNot Nothing Then Return CR_BDConexao
                Return CR77LibLogin.HSIS.BDConexao
            End Get
        End Property

        Private Function Consulta(sql As String, ParamArray valores() As Object) As ADODB.Recordset
            Return CRPLst80.BancoControles.Consulta(Conexao, sql, valores)
        End Function

        ''' <summary>0 when the manager has a connection to work with, 1 otherwise.</summary>
        Public Function CR_Inicializa() As Short
            Return If(Conexao Is Nothing, 1S, 0S)
        End Function

        ''' <summary>Name of the group CR_CodGrupoFator ("" when unknown).</summary>
        Public Function CR_GetNomeGrupo() As String
            Try
                Dim rs As ADODB.Recordset = Consulta("SELECT DenominacaoGrupo FROM CAD_GRUPO_FATOR WHERE CodGrupoFator=?", CR_CodGrupoFator)
                Dim s As String = If(rs.EOF, "", CRPLst80.BancoControles.Texto(rs.Fields("DenominacaoGrupo").Value))
                rs.Close()
                Return s
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>Reads a factor of the group CR_CodGrupoFator: True and CR_CodFator/CR_DenominacaoFator set when it exists.</summary>
        Public Function CR_GetFator(ByVal CodFator As String) As Boolean
            Try
                Dim rs As ADODB.Recordset = Consulta("SELECT CodFator, DenominacaoFator FROM CAD_FATOR WHERE CodGrupoFator=? AND CodFator=?", CR_CodGrupoFator, CodFator)
                Dim achou As Boolean = Not rs.EOF
                If achou Then
                    CR_CodFator = CRPLst80.BancoControles.Texto(rs.Fields("CodFator").Value)
                    CR_DenominacaoFator = CRPLst80.BancoControles.Texto(rs.Fields("DenominacaoFator").Value)
                End If
                rs.Close()
                Return achou
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Search/grading modes: a modal window to pick a factor of the group and one of its grades;
        ''' True (and the CR_* results set) when one was picked. Maintenance mode: the factors window; returns False.
        ''' </summary>
        Public Function CR_Exibe() As Boolean
            Try
                If CR_ModoOperacao = crEnumFATORModo.Manutencao Then
                    Using f As New JanelaFatores(Me, True)
                        f.ShowDialog()
                    End Using
                    Return False
                End If
                Using f As New JanelaFatores(Me, False)
                    If f.ShowDialog() <> DialogResult.OK Then
                        ' A cancel leaves nothing picked.
                        CR_CodFator = "" : CR_DenominacaoFator = "" : CR_OrdemGrau = 0 : CR_NumeroPontos = 0
                        Return False
                    End If
                    CR_CodFator = f.Fator(0)
                    CR_DenominacaoFator = f.Fator(1)
                    CR_OrdemGrau = CShort(Val(f.Grau(0)))
                    CR_NumeroPontos = CInt(Val(f.Grau(1)))
                    Return True
                End Using
            Catch ex As Exception
                VBLibrary.VB6Dialogs.Ask(ex.Message, MsgBoxStyle.Critical, "Fatores")
                Return False
            End Try
        End Function

        ' ---- data of the window ----

        Friend Function Grupos() As List(Of String())
            Return Le("SELECT CodGrupoFator, DenominacaoGrupo FROM CAD_GRUPO_FATOR ORDER BY CodGrupoFator", {"CodGrupoFator", "DenominacaoGrupo"})
        End Function

        Friend Function Fatores(grupo As String) As List(Of String())
            If grupo = "" Then Return Le("SELECT CodFator, DenominacaoFator FROM CAD_FATOR ORDER BY CodFator", {"CodFator", "DenominacaoFator"})
            Return Le("SELECT CodFator, DenominacaoFator FROM CAD_FATOR WHERE CodGrupoFator=? ORDER BY CodFator", {"CodFator", "DenominacaoFator"}, grupo)
        End Function

        Friend Function Graus(grupo As String, fator As String) As List(Of String())
            Return Le("SELECT OrdemGrau, NumeroPontos, DescricaoGrau FROM CAD_GRAU_FATOR WHERE CodGrupoFator=? AND CodFator=? ORDER BY OrdemGrau",
                      {"OrdemGrau", "NumeroPontos", "DescricaoGrau"}, grupo, fator)
        End Function

        Private Function Le(sql As String, campos() As String, ParamArray valores() As Object) As List(Of String())
            Dim rs As ADODB.Recordset = Consulta(sql, valores)
            Dim lista As New List(Of String())
            Do While Not rs.EOF
                Dim l(campos.Length - 1) As String
                For i As Integer = 0 To campos.Length - 1
                    l(i) = CRPLst80.BancoControles.Texto(rs.Fields(campos(i)).Value)
                Next
                lista.Add(l)
                rs.MoveNext()
            Loop
            rs.Close()
            Return lista
        End Function

        Friend Sub Executa(sql As String, ParamArray valores() As Object)
            CRPLst80.BancoControles.Consulta(Conexao, sql, valores)
        End Sub

        ''' <summary>The factors window: group (fixed in the pick modes), factors, grades of the selected factor.</summary>
        Friend Class JanelaFatores
            Inherits Form

            Private ReadOnly mGer As CRGerenciadorFatores
            Private ReadOnly mManutencao As Boolean
            Private ReadOnly cbGrupo As New ComboBox
            Private ReadOnly lvFator As New ListView
            Private ReadOnly lvGrau As New ListView
            Friend Fator As String()
            Friend Grau As String()

            Public Sub New(ger As CRGerenciadorFatores, manutencao As Boolean)
                mGer = ger
                mManutencao = manutencao
                Text = If(manutencao, "Fatores e Graus", "Seleção de Fator e Grau")
                StartPosition = FormStartPosition.CenterScreen
                ClientSize = New Size(640, 440)
                MinimizeBox = False
                ShowInTaskbar = False

                Dim topo As New Panel With {.Dock = DockStyle.Top, .Height = 34}
                topo.Controls.Add(New Label With {.Text = "Grupo:", .AutoSize = True, .Location = New Point(6, 9)})
                cbGrupo.DropDownStyle = ComboBoxStyle.DropDownList
                cbGrupo.SetBounds(56, 6, 360, 21)
                topo.Controls.Add(cbGrupo)

                For Each lv As ListView In {lvFator, lvGrau}
                    lv.View = View.Details
                    lv.FullRowSelect = True
                    lv.MultiSelect = False
                    lv.HideSelection = False
                    lv.Dock = DockStyle.Fill
                Next
                lvFator.Columns.Add("Fator", 80)
                lvFator.Columns.Add("Denominação", 220)
                lvGrau.Columns.Add("Grau", 50)
                lvGrau.Columns.Add("Pontos", 60)
                lvGrau.Columns.Add("Descrição", 200)

                Dim divisao As New SplitContainer With {.Size = New Size(640, 368), .SplitterDistance = 310, .Dock = DockStyle.Fill}
                divisao.Panel1.Controls.Add(lvFator)
                divisao.Panel2.Controls.Add(lvGrau)

                Dim baixo As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 38, .FlowDirection = FlowDirection.RightToLeft}
                If manutencao Then
                    Dim fechar As New Button With {.Text = "Fechar", .DialogResult = DialogResult.Cancel}
                    baixo.Controls.Add(fechar)
                    CancelButton = fechar
                    For Each par In {
                        New KeyValuePair(Of String, Action)("Excluir grau", AddressOf ExcluiGrau),
                        New KeyValuePair(Of String, Action)("Alterar grau", Sub() EditaGrau(False)),
                        New KeyValuePair(Of String, Action)("Novo grau", Sub() EditaGrau(True)),
                        New KeyValuePair(Of String, Action)("Excluir fator", AddressOf ExcluiFator),
                        New KeyValuePair(Of String, Action)("Alterar fator", Sub() EditaFator(False)),
                        New KeyValuePair(Of String, Action)("Novo fator", Sub() EditaFator(True)),
                        New KeyValuePair(Of String, Action)("Novo grupo", AddressOf NovoGrupo)}
                        Dim b As New Button With {.Text = par.Key, .AutoSize = True}
                        Dim acao As Action = par.Value
                        AddHandler b.Click, Sub()
                                                Try
                                                    acao()
                                                Catch ex As Exception
                                                    VBLibrary.VB6Dialogs.Ask(ex.Message, MsgBoxStyle.Critical, Text)
                                                End Try
                                            End Sub
                        baixo.Controls.Add(b)
                    Next
                Else
                    Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                    Dim ok As New Button With {.Text = "OK"}
                    AddHandler ok.Click, Sub() Confirma()
                    AddHandler lvGrau.DoubleClick, Sub() Confirma()
                    baixo.Controls.Add(cancela)
                    baixo.Controls.Add(ok)
                    CancelButton = cancela
                End If

                Controls.Add(divisao)
                Controls.Add(topo)
                Controls.Add(baixo)

                CarregaGrupos()
                AddHandler cbGrupo.SelectedIndexChanged, Sub() CarregaFatores()
                AddHandler lvFator.SelectedIndexChanged, Sub() CarregaGraus()
            End Sub

            Private ReadOnly Property GrupoAtual As String
                Get
                    Dim g As String() = TryCast(cbGrupo.SelectedItem, ItemGrupo)?.Linha
                    Return If(g Is Nothing, "", g(0))
                End Get
            End Property

            Private ReadOnly Property FatorAtual As String()
                Get
                    If lvFator.SelectedItems.Count = 0 Then Return Nothing
                    Return CType(lvFator.SelectedItems(0).Tag, String())
                End Get
            End Property

            Private ReadOnly Property GrauAtual As String()
                Get
                    If lvGrau.SelectedItems.Count = 0 Then Return Nothing
                    Return CType(lvGrau.SelectedItems(0).Tag, String())
                End Get
            End Property

            Private Class ItemGrupo
                Public Linha As String()
                Public Overrides Function ToString() As String
                    Return Linha(0) & " - " & Linha(1)
                End Function
            End Class

            Private Sub CarregaGrupos()
                Dim atual As String = If(cbGrupo.Items.Count = 0, mGer.CR_CodGrupoFator, GrupoAtual)
                cbGrupo.Items.Clear()
                For Each g As String() In mGer.Grupos()
                    cbGrupo.Items.Add(New ItemGrupo With {.Linha = g})
                Next
                For i As Integer = 0 To cbGrupo.Items.Count - 1
                    If CType(cbGrupo.Items(i), ItemGrupo).Linha(0) = atual Then cbGrupo.SelectedIndex = i
                Next
                If cbGrupo.SelectedIndex < 0 AndAlso cbGrupo.Items.Count > 0 AndAlso (mManutencao OrElse atual = "") Then cbGrupo.SelectedIndex = 0
                ' In the pick modes the group is the caller's.
                cbGrupo.Enabled = mManutencao OrElse atual = ""
                CarregaFatores()
            End Sub

            Private Sub CarregaFatores()
                lvFator.Items.Clear()
                lvGrau.Items.Clear()
                Dim grupo As String = GrupoAtual
                If grupo = "" AndAlso mManutencao Then Exit Sub
                If grupo = "" AndAlso mGer.CR_CodGrupoFator <> "" Then grupo = mGer.CR_CodGrupoFator
                For Each f As String() In mGer.Fatores(grupo)
                    Dim it As New ListViewItem(f)
                    it.Tag = f
                    lvFator.Items.Add(it)
                Next
            End Sub

            Private Sub CarregaGraus()
                lvGrau.Items.Clear()
                Dim f As String() = FatorAtual
                If f Is Nothing Then Exit Sub
                For Each g As String() In mGer.Graus(If(GrupoAtual = "", mGer.CR_CodGrupoFator, GrupoAtual), f(0))
                    Dim it As New ListViewItem(g)
                    it.Tag = g
                    lvGrau.Items.Add(it)
                Next
            End Sub

            Private Sub Confirma()
                Dim f As String() = FatorAtual
                If f Is Nothing Then Exit Sub
                Dim g As String() = GrauAtual
                If g Is Nothing AndAlso lvGrau.Items.Count > 0 Then
                    VBLibrary.VB6Dialogs.Ask("Selecione o grau do fator.", MsgBoxStyle.Exclamation, Text)
                    Exit Sub
                End If
                Fator = f
                Grau = If(g, New String() {"0", "0", ""})
                DialogResult = DialogResult.OK
            End Sub

            ' ---- maintenance ----

            Private Sub NovoGrupo()
                Dim v As String() = Pede("Novo grupo de fatores", {"Código", "Denominação"}, {"", ""})
                If v Is Nothing OrElse v(0) = "" Then Exit Sub
                mGer.Executa("INSERT INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES (?, ?)", v(0), v(1))
                mGer.CR_CodGrupoFator = v(0)
                cbGrupo.Items.Clear()
                CarregaGrupos()
            End Sub

            Private Sub EditaFator(novo As Boolean)
                Dim grupo As String = GrupoAtual
                If grupo = "" Then Exit Sub
                Dim f As String() = FatorAtual
                If Not novo AndAlso f Is Nothing Then Exit Sub
                Dim v As String() = Pede(If(novo, "Novo fator", "Alterar fator"), {"Código", "Denominação"}, If(novo, {"", ""}, f), Not novo)
                If v Is Nothing OrElse v(0) = "" Then Exit Sub
                If novo Then
                    mGer.Executa("INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES (?, ?, ?)", grupo, v(0), v(1))
                Else
                    mGer.Executa("UPDATE CAD_FATOR SET DenominacaoFator=? WHERE CodGrupoFator=? AND CodFator=?", v(1), grupo, f(0))
                End If
                CarregaFatores()
            End Sub

            Private Sub ExcluiFator()
                Dim f As String() = FatorAtual
                If f Is Nothing Then Exit Sub
                If VBLibrary.VB6Dialogs.Ask("Excluir o fator " & f(0) & " e os seus graus?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
                mGer.Executa("DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator=? AND CodFator=?", GrupoAtual, f(0))
                mGer.Executa("DELETE FROM CAD_FATOR WHERE CodGrupoFator=? AND CodFator=?", GrupoAtual, f(0))
                CarregaFatores()
            End Sub

            Private Sub EditaGrau(novo As Boolean)
                Dim f As String() = FatorAtual
                If f Is Nothing Then Exit Sub
                Dim g As String() = GrauAtual
                If Not novo AndAlso g Is Nothing Then Exit Sub
                Dim v As String() = Pede(If(novo, "Novo grau", "Alterar grau"), {"Grau", "Pontos", "Descrição"}, If(novo, {"", "", ""}, g), Not novo)
                If v Is Nothing OrElse Val(v(0)) <= 0 Then Exit Sub
                If novo Then
                    mGer.Executa("INSERT INTO CAD_GRAU_FATOR (CodGrupoFator, CodFator, OrdemGrau, NumeroPontos, DescricaoGrau) VALUES (?, ?, ?, ?, ?)",
                                 GrupoAtual, f(0), CInt(Val(v(0))), CInt(Val(v(1))), v(2))
                Else
                    mGer.Executa("UPDATE CAD_GRAU_FATOR SET NumeroPontos=?, DescricaoGrau=? WHERE CodGrupoFator=? AND CodFator=? AND OrdemGrau=?",
                                 CInt(Val(v(1))), v(2), GrupoAtual, f(0), CInt(Val(g(0))))
                End If
                CarregaGraus()
            End Sub

            Private Sub ExcluiGrau()
                Dim f As String() = FatorAtual
                Dim g As String() = GrauAtual
                If f Is Nothing OrElse g Is Nothing Then Exit Sub
                If VBLibrary.VB6Dialogs.Ask("Excluir o grau " & g(0) & " do fator " & f(0) & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
                mGer.Executa("DELETE FROM CAD_GRAU_FATOR WHERE CodGrupoFator=? AND CodFator=? AND OrdemGrau=?", GrupoAtual, f(0), CInt(Val(g(0))))
                CarregaGraus()
            End Sub

            ''' <summary>A small modal form with one text box per field; Nothing when cancelled. A fixed key keeps its first field read-only.</summary>
            Private Function Pede(titulo As String, rotulos() As String, valores() As String, Optional chaveFixa As Boolean = False) As String()
                Using f As New Form
                    f.Text = titulo
                    f.FormBorderStyle = FormBorderStyle.FixedDialog
                    f.StartPosition = FormStartPosition.CenterParent
                    f.MinimizeBox = False
                    f.MaximizeBox = False
                    f.ShowInTaskbar = False
                    f.ClientSize = New Size(420, 40 + 28 * rotulos.Length)
                    Dim caixas As New List(Of TextBox)
                    For i As Integer = 0 To rotulos.Length - 1
                        f.Controls.Add(New Label With {.Text = rotulos(i) & ":", .AutoSize = True, .Location = New Point(8, 11 + 28 * i)})
                        Dim t As New TextBox With {.Text = valores(i)}
                        t.SetBounds(100, 8 + 28 * i, 310, 20)
                        t.ReadOnly = (i = 0 AndAlso chaveFixa)
                        f.Controls.Add(t)
                        caixas.Add(t)
                    Next
                    Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                    ok.SetBounds(246, 12 + 28 * rotulos.Length, 80, 24)
                    Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                    cancela.SetBounds(330, 12 + 28 * rotulos.Length, 80, 24)
                    f.Controls.Add(ok)
                    f.Controls.Add(cancela)
                    f.AcceptButton = ok
                    f.CancelButton = cancela
                    If f.ShowDialog(Me) <> DialogResult.OK Then Return Nothing
                    Return caixas.Select(Function(t) Trim(t.Text)).ToArray()
                End Using
            End Function

        End Class

    End Class

End Namespace
