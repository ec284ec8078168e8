' Stand-in for the maker's pick-list control CRPLst80.PL: a modal list over a query (code/name sort), returning the chosen row's fields.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRPLst80

    ''' <summary>Kinds of list. Only crPLstLotacao changes the behaviour (the built-in lotação list); the others list the given query.</summary>
    Public Enum crEnumTipoPickList
        crPLstDefault = 0
        crPLLeftRight = 0
        Dados = 0
        crPLst_ListaDAO = 0
        plTPLista = 0
        TPCR_PL_CODIGO = 0
        crPListSelecao = 0
        crPLstLotacao = 1
    End Enum

    ''' <summary>The pick list. Set the query (Sql = FROM part, Campo1..4, SqlOrdCod/SqlOrdAlfa), call Ativa; Change tells the outcome.</summary>
    Public Class PL
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Private mInvisivel As Boolean

        Public Sub New()
            Size = New Size(22, 22)
        End Sub

        Public Property AutoRedraw As Boolean
        Public Property KeyPreview As Boolean

        ''' <summary>The control only carries the list's settings: it is not shown at run time.</summary>
        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(value As Boolean)
                mInvisivel = value
                If value Then Visible = False
            End Set
        End Property

        Public Property DBClasse As Short
        Public Property DBConexao As ADODB.Connection
        Public Property Tipo As crEnumTipoPickList
        Public Property Indice As Short
        Public Property Titulo As String = ""
        Public Property TituloCol1 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property TituloCol3 As String = ""
        Public Property TituloCol4 As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Campo3 As String = ""
        Public Property Campo4 As String = ""
        Public Property Sql As String = ""
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        ' Lotação list (Tipo = crPLstLotacao).
        Public Property CodEmpresa As String = ""
        Public Property NroFilial As Short
        Public Property Restricao As Short
        Public Property UserGrupo As Short
        Public Property UserID As String = ""

        Public Property Retorno1 As String = ""
        Public Property Retorno2 As String = ""
        Public Property Retorno3 As String = ""
        Public Property Retorno4 As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The fields listed: Campo1..4 up to the first blank one; the built-in lists supply their own.</summary>
        Private Function Campos() As List(Of String)
            Dim lista As New List(Of String)
            If Tipo = crEnumTipoPickList.crPLstLotacao Then
                lista.Add("lotCodLotacao")
                lista.Add("lotDenominacao")
                Return lista
            End If
            For Each c As String In {Campo1, Campo2, Campo3, Campo4}
                If Trim("" & c) = "" Then Exit For
                lista.Add(Trim(c))
            Next
            If lista.Count = 0 AndAlso UCase(Trim("" & Sql)) = "ENCARGOS" Then
                lista.Add("cadCodDetAssunto")
                lista.Add("cadDenominacao")
            End If
            Return lista
        End Function

        ''' <summary>The ORDER BY clause of a sort mode: the caller's text (with ORDER BY added when missing), or the code/name field.</summary>
        Private Function Ordem(porNome As Boolean) As String
            Dim s As String = Trim("" & If(porNome, SqlOrdAlfa, SqlOrdCod))
            If Tipo = crEnumTipoPickList.crPLstLotacao Then s = If(porNome, "lotDenominacao", "lotCodLotacao")
            If s = "" Then
                Dim c As List(Of String) = Campos()
                If c.Count = 0 Then Return ""
                s = If(porNome AndAlso c.Count > 1, c(1), c(0))
            End If
            If Not UCase(s).StartsWith("ORDER BY") Then s = "ORDER BY " & s
            Return s
        End Function

        ''' <summary>The query of the list: SELECT Campo1[,..Campo4] FROM Sql ORDER BY ... (values of the lotação list are ? parameters, see Parametros).</summary>
        Public Function MontaSql(Optional ByVal porNome As Boolean = False) As String
            Dim c As List(Of String) = Campos()
            Dim de As String
            If Tipo = crEnumTipoPickList.crPLstLotacao Then
                ' The lotações belong to the company's lotação owner (EMPRESA_DESCRITOR), else to the company itself.
                de = "LOTACAO WHERE lotCodEmpresa=COALESCE((SELECT MAX(dcrCodEmpLotac) FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa=?), ?)" &
                     " AND (lotHabilitado=0 OR lotHabilitado IS NULL)"
                If RestritoPorPerfil() Then
                    ' Only when the user's profile gives access to the chosen filial.
                    de &= " AND EXISTS (SELECT 1 FROM SIS_PERFIL_FILIAL pf, SIS_USUARIO_PERFIL up" &
                          " WHERE pf.CodPerfil=up.CodPerfil AND up.CodUsuario=? AND pf.CodEmpresa=? AND pf.NroFilial=?)"
                End If
            Else
                de = Trim("" & Sql)
            End If
            Return "SELECT " & String.Join(",", c.ToArray()) & " FROM " & de & " " & Ordem(porNome)
        End Function

        Private Function RestritoPorPerfil() As Boolean
            Return Restricao > 1 AndAlso UserGrupo > 0 AndAlso NroFilial > 0
        End Function

        ''' <summary>The values of the ? parameters of MontaSql.</summary>
        Private Function Parametros() As Object()
            If Tipo <> crEnumTipoPickList.crPLstLotacao Then Return New Object() {}
            If RestritoPorPerfil() Then Return New Object() {CodEmpresa, CodEmpresa, UCase(UserID), CodEmpresa, CInt(NroFilial)}
            Return New Object() {CodEmpresa, CodEmpresa}
        End Function

        ''' <summary>Runs the list's query; each row holds the listed fields as text.</summary>
        Public Function Linhas(Optional ByVal porNome As Boolean = False) As List(Of String())
            Dim c As List(Of String) = Campos()
            Dim rs As ADODB.Recordset = BancoControles.Consulta(DBConexao, MontaSql(porNome), Parametros())
            Dim lista As New List(Of String())
            Do While Not rs.EOF
                Dim linha(c.Count - 1) As String
                For i As Integer = 0 To c.Count - 1
                    linha(i) = BancoControles.Texto(rs.Fields(NomeColuna(c(i))).Value)
                Next
                lista.Add(linha)
                rs.MoveNext()
            Loop
            rs.Close()
            Return lista
        End Function

        ' "T.Campo" comes back as "Campo".
        Private Shared Function NomeColuna(campo As String) As String
            Dim p As Integer = InStrRev(campo, ".")
            Return If(p > 0, Mid(campo, p + 1), campo)
        End Function

        ''' <summary>Sets the chosen row and raises Change (Status True); Nothing means cancelled (Status False).</summary>
        Private Sub Escolhe(ByVal linha As String())
            If linha IsNot Nothing Then
                Retorno1 = If(linha.Length > 0, linha(0), "")
                Retorno2 = If(linha.Length > 1, linha(1), "")
                Retorno3 = If(linha.Length > 2, linha(2), "")
                Retorno4 = If(linha.Length > 3, linha(3), "")
            End If
            LimpaConsulta()
            RaiseEvent Change(Indice, linha IsNot Nothing)
        End Sub

        ''' <summary>The next use describes its own query: the fields, titles and sorts of this one are dropped.</summary>
        Private Sub LimpaConsulta()
            Campo1 = "" : Campo2 = "" : Campo3 = "" : Campo4 = ""
            TituloCol1 = "" : TituloCol2 = "" : TituloCol3 = "" : TituloCol4 = ""
            SqlOrdCod = "" : SqlOrdAlfa = ""
        End Sub

        ''' <summary>Opens the modal list; the result comes in Change (and Retorno1..4).</summary>
        Public Sub Ativa()
            Dim c As List(Of String) = Campos()
            Dim dados As List(Of String())
            Try
                If c.Count = 0 Then Throw New InvalidOperationException("Nenhum campo definido para a lista.")
                If DBConexao Is Nothing Then Throw New InvalidOperationException("Lista sem conexão com o banco de dados.")
                dados = Linhas(False)
            Catch ex As Exception
                LimpaConsulta()
                RaiseEvent TrapError(1, 1, ex.Message, "PL.Ativa")
                Exit Sub
            End Try
            Dim titulos As New List(Of String)
            Dim cabecalhos As String() = {TituloCol1, TituloCol2, TituloCol3, TituloCol4}
            For i As Integer = 0 To c.Count - 1
                Dim t As String = Trim("" & cabecalhos(i))
                If t = "" Then t = If(c.Count = 2, If(i = 0, "Código", "Denominação"), c(i))
                titulos.Add(t)
            Next
            Dim escolhida As String() = Nothing
            Using f As New JanelaLista(Me, titulos, dados)
                If f.ShowDialog() = DialogResult.OK Then escolhida = f.Escolhida
            End Using
            Escolhe(escolhida)
        End Sub

        ''' <summary>The list window: a grid of rows, sort by code or by name, OK/Cancel.</summary>
        Friend Class JanelaLista
            Inherits Form

            Private ReadOnly mPL As PL
            Private ReadOnly mLista As New ListView
            Private ReadOnly mPorCodigo As New RadioButton
            Private ReadOnly mPorNome As New RadioButton
            Friend Escolhida As String()

            Public Sub New(pl As PL, titulos As List(Of String), dados As List(Of String()))
                mPL = pl
                Text = If(Trim("" & pl.Titulo) = "", "Lista", pl.Titulo)
                FormBorderStyle = FormBorderStyle.Sizable
                StartPosition = FormStartPosition.CenterScreen
                MinimizeBox = False
                MaximizeBox = False
                ShowInTaskbar = False
                ClientSize = New Size(480, 360)

                mLista.View = View.Details
                mLista.FullRowSelect = True
                mLista.MultiSelect = False
                mLista.HideSelection = False
                mLista.Dock = DockStyle.Fill
                For i As Integer = 0 To titulos.Count - 1
                    mLista.Columns.Add(titulos(i), If(i = 0, 100, 160))
                Next
                AddHandler mLista.DoubleClick, Sub() Confirma()

                Dim baixo As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
                mPorCodigo.Text = "Código"
                mPorCodigo.Checked = True
                mPorCodigo.SetBounds(8, 10, 80, 22)
                mPorNome.Text = "Nome"
                mPorNome.SetBounds(92, 10, 80, 22)
                AddHandler mPorNome.CheckedChanged, Sub() Recarrega()
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.None}
                ok.SetBounds(300, 8, 80, 24)
                AddHandler ok.Click, Sub() Confirma()
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                cancela.SetBounds(388, 8, 80, 24)
                baixo.Controls.AddRange(New Control() {mPorCodigo, mPorNome, ok, cancela})
                Controls.Add(mLista)
                Controls.Add(baixo)
                AcceptButton = ok
                CancelButton = cancela
                Preenche(dados)
            End Sub

            Private Sub Preenche(dados As List(Of String()))
                mLista.BeginUpdate()
                mLista.Items.Clear()
                For Each linha As String() In dados
                    Dim item As New ListViewItem(linha(0))
                    For i As Integer = 1 To linha.Length - 1
                        item.SubItems.Add(linha(i))
                    Next
                    item.Tag = linha
                    mLista.Items.Add(item)
                Next
                mLista.EndUpdate()
                If mLista.Items.Count > 0 Then
                    mLista.Items(0).Selected = True
                    mLista.Items(0).Focused = True
                End If
            End Sub

            Private Sub Recarrega()
                Try
                    Preenche(mPL.Linhas(mPorNome.Checked))
                Catch ex As Exception
                    VBLibrary.VB6Dialogs.Ask(ex.Message, MsgBoxStyle.Critical, Text)
                End Try
            End Sub

            Private Sub Confirma()
                If mLista.SelectedItems.Count = 0 Then Exit Sub
                Escolhida = CType(mLista.SelectedItems(0).Tag, String())
                DialogResult = DialogResult.OK
            End Sub
        End Class

    End Class

    ''' <summary>SQL with ? parameters on the connection a control was given (the stand-in controls' own access).</summary>
    Friend Module BancoControles

        Public Function Consulta(cn As ADODB.Connection, sql As String, ParamArray valores() As Object) As ADODB.Recordset
            If cn Is Nothing Then Throw New InvalidOperationException("Sem conexão com o banco de dados.")
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = sql
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            For Each v As Object In valores
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, If(v Is Nothing, DBNull.Value, v)))
            Next
            Return cmd.Execute()
        End Function

        Public Function Texto(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return CStr(v)
        End Function

    End Module

End Namespace
