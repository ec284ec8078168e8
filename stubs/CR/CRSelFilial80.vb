' Stand-in for the maker's branch selector CRSelFilial80.CRFILIAL: a combo over FILIAL of a company (restricted to the user's profile), plus the combo base the stand-in selectors share.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRSelFilial80

    Public Enum crEnumFilialModoCarga
        CR_Normal = 0
        cr2Tela = 1
        crCarFILIAL_ComSQL = 2
        crFilSelCboNome = 3          ' the combo shows the name only
    End Enum

    ''' <summary>
    ''' Combo-style selector shared by the stand-in selectors: a list of (code, name) rows, with an
    ''' optional prompt item and "all" item. Resposta(True) = a value is selected, Resposta(False) = cleared.
    ''' </summary>
    Public MustInherit Class CRSeletorBase
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short)
        Public Event Resposta(ByVal Status As Boolean)

        Protected Class ItemLista
            Public Codigo As String
            Public Nome As String
            Public Texto As String
            Public Especial As Integer      ' 0 a row, 1 the prompt, 2 "all"
            Public Overrides Function ToString() As String
                Return Texto
            End Function
        End Class

        Protected ReadOnly Combo As New ComboBox
        Private mCarregando As Boolean
        Private mSelecionado As ItemLista

        Public Sub New()
            Combo.DropDownStyle = ComboBoxStyle.DropDownList
            Combo.Dock = DockStyle.Fill
            Combo.MaxDropDownItems = 15
            Controls.Add(Combo)
            AddHandler Combo.SelectedIndexChanged, AddressOf Combo_SelectedIndexChanged
        End Sub

        Public Property AutoRedraw As Boolean
        Public Property CR_DBClasse As Short
        Public Property CR_DBConexao As ADODB.Connection
        Public Property CR_IncluiMsgSelecao As Boolean
        Public Property CR_IncluiTODAS As Boolean

        Public Property CR_Habilita As Boolean
            Get
                Return Combo.Enabled
            End Get
            Set(value As Boolean)
                Combo.Enabled = value
            End Set
        End Property

        ''' <summary>Width of the combo in twips.</summary>
        Public Property CR_Comprimento As Integer
            Get
                Return Width * 15
            End Get
            Set(value As Integer)
                If value > 0 Then Width = CInt(value / 15)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Text of the prompt item.</summary>
        Protected MustOverride ReadOnly Property TextoSelecao As String
        ''' <summary>The rows (code, name) of the list.</summary>
        Protected MustOverride Function LeLinhas() As List(Of String())

        ''' <summary>Text shown for a row.</summary>
        Protected Overridable Function TextoLinha(codigo As String, nome As String) As String
            Return codigo & " - " & nome
        End Function

        ''' <summary>Code of the selected row ("" when none or "all").</summary>
        Protected ReadOnly Property CodigoAtual As String
            Get
                If mSelecionado Is Nothing OrElse mSelecionado.Especial <> 0 Then Return ""
                Return mSelecionado.Codigo
            End Get
        End Property

        Protected ReadOnly Property NomeAtual As String
            Get
                If mSelecionado Is Nothing Then Return ""
                If mSelecionado.Especial = 2 Then Return mSelecionado.Texto
                If mSelecionado.Especial <> 0 Then Return ""
                Return mSelecionado.Nome
            End Get
        End Property

        Protected ReadOnly Property Carregada As Boolean
            Get
                Return Combo.Items.Count > 0
            End Get
        End Property

        ''' <summary>Fills the list from the database. Errors go to the Erro event.</summary>
        Protected Function CarregaLista(onde As String) As Boolean
            Dim linhas As List(Of String())
            Try
                linhas = LeLinhas()
            Catch ex As Exception
                RaiseEvent Erro(1, ex.Message, onde, 1)
                Return False
            End Try
            mCarregando = True
            Combo.BeginUpdate()
            Combo.Items.Clear()
            If CR_IncluiMsgSelecao Then Combo.Items.Add(New ItemLista With {.Codigo = "", .Nome = "", .Texto = TextoSelecao, .Especial = 1})
            If CR_IncluiTODAS Then Combo.Items.Add(New ItemLista With {.Codigo = "", .Nome = "", .Texto = "<Todas>", .Especial = 2})
            For Each l As String() In linhas
                Combo.Items.Add(New ItemLista With {.Codigo = l(0), .Nome = l(1), .Texto = TextoLinha(l(0), l(1))})
            Next
            Combo.EndUpdate()
            Combo.SelectedIndex = -1
            mSelecionado = Nothing
            mCarregando = False
            Return True
        End Function

        ''' <summary>Selects the row of a code and raises Resposta(True); an empty/zero or unknown code clears and raises Resposta(False).</summary>
        Protected Sub SelecionaCodigo(codigo As String, onde As String)
            codigo = Trim("" & codigo)
            If Not Carregada AndAlso codigo <> "" AndAlso codigo <> "0" Then CarregaLista(onde)
            Dim achado As Integer = -1
            If codigo <> "" AndAlso codigo <> "0" Then
                For i As Integer = 0 To Combo.Items.Count - 1
                    Dim it As ItemLista = CType(Combo.Items(i), ItemLista)
                    If it.Especial = 0 AndAlso MesmoCodigo(it.Codigo, codigo) Then
                        achado = i
                        Exit For
                    End If
                Next
            End If
            If achado < 0 Then
                Limpa()
            Else
                Seleciona(achado)
            End If
        End Sub

        Protected Overridable Function MesmoCodigo(a As String, b As String) As Boolean
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return Val(a) = Val(b)
            Return String.Equals(Trim(a), Trim(b), StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Selects a list index and raises Resposta (True for a row or "all", False for the prompt).</summary>
        Protected Sub Seleciona(indice As Integer)
            mCarregando = True
            Combo.SelectedIndex = indice
            mCarregando = False
            Avisa()
        End Sub

        ''' <summary>Clears the selection (the prompt item when there is one) and raises Resposta(False).</summary>
        Protected Sub Limpa()
            mCarregando = True
            Combo.SelectedIndex = If(CR_IncluiMsgSelecao AndAlso Combo.Items.Count > 0, 0, -1)
            mCarregando = False
            mSelecionado = Nothing
            RaiseEvent Resposta(False)
        End Sub

        Private Sub Avisa()
            Dim it As ItemLista = TryCast(Combo.SelectedItem, ItemLista)
            If it Is Nothing OrElse it.Especial = 1 Then
                mSelecionado = Nothing
                RaiseEvent Resposta(False)
            Else
                mSelecionado = it
                RaiseEvent Resposta(True)
            End If
        End Sub

        Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs)
            If mCarregando Then Exit Sub
            Avisa()
        End Sub

        ''' <summary>Index of the first row (after the prompt/"all" items), -1 when the list has no rows.</summary>
        Protected Function PrimeiraLinha() As Integer
            For i As Integer = 0 To Combo.Items.Count - 1
                If CType(Combo.Items(i), ItemLista).Especial = 0 Then Return i
            Next
            Return -1
        End Function

    End Class

    ''' <summary>Branch selector over FILIAL (filCodEmpresa, filNroFilial, filNomeFilial, filHabilitado 0/NULL = enabled).</summary>
    Public Class CRFILIAL
        Inherits CRSeletorBase

        Public Property CR_CodEmpresa As String = ""
        Public Property CR_ModoDeCarga As crEnumFilialModoCarga
        Public Property CR_TipoRestricao As Short
        Public Property CR_UsrNome As String = ""
        Public Property CR_UsrNivel As Short

        Protected Overrides ReadOnly Property TextoSelecao As String
            Get
                Return "<Selecione a filial>"
            End Get
        End Property

        Protected Overrides Function TextoLinha(codigo As String, nome As String) As String
            If CR_ModoDeCarga = crEnumFilialModoCarga.crFilSelCboNome Then Return nome
            Return Format(CInt(Val(codigo)), "0000") & " - " & nome
        End Function

        Protected Overrides Function LeLinhas() As List(Of String())
            Dim sql As String = "SELECT filNroFilial, filNomeFilial FROM FILIAL" &
                " WHERE filCodEmpresa=? AND (filHabilitado=0 OR filHabilitado IS NULL)"
            Dim valores As New List(Of Object) From {CR_CodEmpresa}
            ' A restricted user (restriction type above 1, level above 0) sees only the branches of his profiles.
            If CR_TipoRestricao > 1 AndAlso CR_UsrNivel > 0 Then
                sql &= " AND filNroFilial IN (SELECT pf.NroFilial FROM SIS_PERFIL_FILIAL pf, SIS_USUARIO_PERFIL up" &
                       " WHERE pf.CodPerfil=up.CodPerfil AND pf.CodEmpresa=? AND up.CodUsuario=?)"
                valores.Add(CR_CodEmpresa)
                valores.Add(UCase(CR_UsrNome))
            End If
            sql &= If(CR_ModoDeCarga = crEnumFilialModoCarga.crFilSelCboNome, " ORDER BY filNomeFilial", " ORDER BY filNroFilial")
            Dim rs As ADODB.Recordset = CRPLst80.BancoControles.Consulta(CR_DBConexao, sql, valores.ToArray())
            Dim linhas As New List(Of String())
            Do While Not rs.EOF
                linhas.Add(New String() {CRPLst80.BancoControles.Texto(rs.Fields("filNroFilial").Value), CRPLst80.BancoControles.Texto(rs.Fields("filNomeFilial").Value)})
                rs.MoveNext()
            Loop
            rs.Close()
            Return linhas
        End Function

        ''' <summary>Loads the branches. Without a prompt item the first branch is selected (Resposta(True)).</summary>
        Public Sub CR_Carrega()
            If Not CarregaLista("CRFILIAL.CR_Carrega") Then Exit Sub
            If Not CR_IncluiMsgSelecao AndAlso Not CR_IncluiTODAS AndAlso PrimeiraLinha() >= 0 Then Seleciona(PrimeiraLinha())
        End Sub

        Public Sub CR_ResetFilial()
            Limpa()
        End Sub

        Public Sub CR_SetFilial(ByVal Filial As Object)
            SelecionaCodigo(CRPLst80.BancoControles.Texto(Filial), "CRFILIAL.CR_SetFilial")
        End Sub

        ''' <summary>Number of the selected branch, 0 when none (or "all").</summary>
        Public ReadOnly Property CR_NroFilial As Short
            Get
                Return CShort(Val(CodigoAtual))
            End Get
        End Property

        Public ReadOnly Property CR_NomeFilal As String
            Get
                Return NomeAtual
            End Get
        End Property

    End Class

End Namespace
