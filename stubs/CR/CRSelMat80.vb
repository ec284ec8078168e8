' Stand-in for the maker's person picker CRSelMat80.CRMATR and its settings module CRLibMatric: pick an employee registration (MATRICULA_EXTERNA) of the session's company.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRSelMat80

    Public Enum crEnumTipoCadastro
        crCadNenhum = 0
    End Enum

    Public Enum crEnumTipoPessoa
        crPesNenhum = 0
    End Enum

    Public Enum crEnumUltimaSituacao
        crAtiNenhuma = 0
    End Enum

    ''' <summary>
    ''' Person picker: type a registration number (Enter) or search by name. Resposta(True) when a
    ''' person is chosen (CR_oCodPessoa), Resposta(False) when cleared.
    ''' </summary>
    Public Class CRMATR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)
        Public Event Resposta(ByVal Status As Boolean)

        Private ReadOnly txMatricula As New TextBox
        Private ReadOnly lblNome As New Label
        Private ReadOnly cmdBusca As New Button
        Private mCodPessoa As Integer
        Private mBloqueado As Boolean
        Friend Conexao As ADODB.Connection
        Friend CodEmpresa As String = ""
        Friend PermiteSelecao As Boolean = True

        Public Sub New()
            Dim lblMat As New Label With {.Text = "Matrícula:", .AutoSize = True}
            lblMat.Location = New Point(4, 8)
            txMatricula.SetBounds(70, 4, 90, 20)
            cmdBusca.Text = "..."
            cmdBusca.SetBounds(164, 3, 28, 22)
            Dim lblN As New Label With {.Text = "Nome:", .AutoSize = True}
            lblN.Location = New Point(4, 36)
            lblNome.SetBounds(70, 32, 330, 20)
            lblNome.BorderStyle = BorderStyle.FixedSingle
            lblNome.AutoEllipsis = True
            Controls.AddRange(New Control() {lblMat, txMatricula, cmdBusca, lblN, lblNome})
            AddHandler txMatricula.KeyDown, AddressOf txMatricula_KeyDown
            AddHandler cmdBusca.Click, AddressOf cmdBusca_Click
        End Sub

        Public Property AutoRedraw As Boolean
        Public Property BackStyle As VBLibrary.VB6BackStyleConstants
        Public Property ScaleMode As VBLibrary.VBRUN.ScaleModeConstants

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Person code (PESSOA / mteCodPessoa) of the chosen person, 0 when none.</summary>
        Public ReadOnly Property CR_oCodPessoa As Integer
            Get
                Return mCodPessoa
            End Get
        End Property

        ''' <summary>True locks the picker (no typing, no search).</summary>
        Public Property CR_iBloqueado As Boolean
            Get
                Return mBloqueado
            End Get
            Set(value As Boolean)
                mBloqueado = value
                txMatricula.Enabled = Not value
                cmdBusca.Enabled = Not value AndAlso PermiteSelecao
            End Set
        End Property

        ''' <summary>Clears the choice and raises Resposta(False).</summary>
        Public Sub CR_Reset()
            mCodPessoa = 0
            txMatricula.Text = ""
            lblNome.Text = ""
            RaiseEvent Resposta(False)
        End Sub

        ''' <summary>Shows the person pCodPessoa as the choice and raises Resposta(True); 0 clears (CR_Reset).</summary>
        Public Sub CR_SetPessoa(ByVal pCodPessoa As Integer)
            If pCodPessoa = 0 Then CR_Reset() : Exit Sub
            Dim linha As String() = {CStr(pCodPessoa), "", "", ""}
            Dim rs As ADODB.Recordset = CRPLst80.BancoControles.Consulta(Conexao, "SELECT mteNroMatrExterno, mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa=?", pCodPessoa)
            If Not rs.EOF Then
                linha(2) = CRPLst80.BancoControles.Texto(rs.Fields("mteNroMatrExterno").Value)
                linha(3) = CRPLst80.BancoControles.Texto(rs.Fields("mteNomeExtenso").Value)
            End If
            rs.Close()
            Escolhe(linha)
        End Sub

        Friend Sub AplicaConfiguracao()
            cmdBusca.Enabled = Not mBloqueado AndAlso PermiteSelecao
        End Sub

        ''' <summary>Registrations of the company: code, branch, number, name (name filter optional).</summary>
        Friend Function Busca(nome As String, matricula As String) As List(Of String())
            Dim sql As String = "SELECT mteCodPessoa, mteNroFilial, mteNroMatrExterno, mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodEmpresa=?"
            Dim valores As New List(Of Object) From {CodEmpresa}
            If Trim(matricula) <> "" Then
                sql &= " AND mteNroMatrExterno=?"
                valores.Add(CLng(Val(matricula)))
            End If
            If Trim(nome) <> "" Then
                sql &= " AND UPPER(mteNomeExtenso) LIKE ?"
                valores.Add("%" & UCase(Trim(nome)) & "%")
            End If
            sql &= " ORDER BY mteNomeExtenso, mteNroFilial, mteNroMatrExterno"
            Dim rs As ADODB.Recordset = CRPLst80.BancoControles.Consulta(Conexao, sql, valores.ToArray())
            Dim lista As New List(Of String())
            Do While Not rs.EOF
                lista.Add(New String() {
                    CRPLst80.BancoControles.Texto(rs.Fields("mteCodPessoa").Value),
                    CRPLst80.BancoControles.Texto(rs.Fields("mteNroFilial").Value),
                    CRPLst80.BancoControles.Texto(rs.Fields("mteNroMatrExterno").Value),
                    CRPLst80.BancoControles.Texto(rs.Fields("mteNomeExtenso").Value)})
                rs.MoveNext()
            Loop
            rs.Close()
            Return lista
        End Function

        ''' <summary>Takes a found row (code, branch, number, name) as the choice and raises Resposta(True).</summary>
        Friend Sub Escolhe(linha As String())
            mCodPessoa = CInt(Val(linha(0)))
            txMatricula.Text = linha(2)
            lblNome.Text = linha(3)
            RaiseEvent Resposta(True)
        End Sub

        Private Sub txMatricula_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode <> Keys.Enter Then Exit Sub
            e.Handled = True
            If Trim(txMatricula.Text) = "" Then
                CR_Reset()
                Exit Sub
            End If
            Try
                Dim achados As List(Of String()) = Busca("", txMatricula.Text)
                If achados.Count = 1 Then
                    Escolhe(achados(0))
                ElseIf achados.Count = 0 Then
                    mCodPessoa = 0
                    lblNome.Text = ""
                    RaiseEvent Erro(45, "Matrícula não encontrada.", "CRMATR", 1)
                Else
                    Procura(txMatricula.Text)
                End If
            Catch ex As Exception
                RaiseEvent Erro(1, ex.Message, "CRMATR", 1)
            End Try
        End Sub

        Private Sub cmdBusca_Click(sender As Object, e As EventArgs)
            Procura("")
        End Sub

        ''' <summary>The search window: a name filter and the matching registrations.</summary>
        Private Sub Procura(matricula As String)
            Using f As New Form
                f.Text = "Seleção de Pessoa"
                f.StartPosition = FormStartPosition.CenterScreen
                f.ClientSize = New Size(520, 360)
                f.MinimizeBox = False
                f.MaximizeBox = False
                f.ShowInTaskbar = False
                Dim topo As New Panel With {.Dock = DockStyle.Top, .Height = 34}
                Dim lbl As New Label With {.Text = "Nome:", .AutoSize = True, .Location = New Point(6, 9)}
                Dim txNome As New TextBox
                txNome.SetBounds(52, 6, 300, 20)
                Dim cmdProcura As New Button With {.Text = "Procurar"}
                cmdProcura.SetBounds(358, 4, 80, 24)
                topo.Controls.AddRange(New Control() {lbl, txNome, cmdProcura})
                Dim lista As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Dock = DockStyle.Fill}
                lista.Columns.Add("Filial", 50)
                lista.Columns.Add("Matrícula", 80)
                lista.Columns.Add("Nome", 340)
                Dim baixo As New Panel With {.Dock = DockStyle.Bottom, .Height = 38}
                Dim ok As New Button With {.Text = "OK"}
                ok.SetBounds(340, 7, 80, 24)
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                cancela.SetBounds(428, 7, 80, 24)
                baixo.Controls.AddRange(New Control() {ok, cancela})
                f.Controls.Add(lista)
                f.Controls.Add(topo)
                f.Controls.Add(baixo)
                f.CancelButton = cancela

                Dim preenche As Action =
                    Sub()
                        lista.Items.Clear()
                        Try
                            For Each l As String() In Busca(txNome.Text, matricula)
                                Dim it As New ListViewItem(New String() {l(1), l(2), l(3)})
                                it.Tag = l
                                lista.Items.Add(it)
                            Next
                        Catch ex As Exception
                            RaiseEvent Erro(1, ex.Message, "CRMATR", 1)
                        End Try
                    End Sub
                Dim confirma As Action =
                    Sub()
                        If lista.SelectedItems.Count = 0 Then Exit Sub
                        f.Tag = lista.SelectedItems(0).Tag
                        f.DialogResult = DialogResult.OK
                    End Sub
                AddHandler cmdProcura.Click, Sub() preenche()
                AddHandler ok.Click, Sub() confirma()
                AddHandler lista.DoubleClick, Sub() confirma()
                AddHandler txNome.KeyDown, Sub(s As Object, ev As KeyEventArgs)
                                               If ev.KeyCode = Keys.Enter Then ev.Handled = True : preenche()
                                           End Sub
                preenche()
                If f.ShowDialog() = DialogResult.OK Then Escolhe(CType(f.Tag, String()))
            End Using
        End Sub

    End Class

End Namespace

Namespace CRLibMatric

    ''' <summary>Settings the person pickers are started with (CR_fStartMATRIC).</summary>
    Public Class CRConfigMatric
        Public Candidato As Integer
        Public Cadastro As CRSelMat80.crEnumTipoCadastro
        Public Pessoa As CRSelMat80.crEnumTipoPessoa
        Public Situacao As CRSelMat80.crEnumUltimaSituacao
        Public PermiteSelecao As Boolean = True
    End Class

    Public Module CRLibMatricModulo

        Public MATRIC As New CRConfigMatric

        ''' <summary>Starts a person picker with the MATRIC settings, on the session's connection and company.</summary>
        Public Function CR_fStartMATRIC(ByVal Controle As CRSelMat80.CRMATR) As Boolean
            If Controle Is Nothing Then Return False
            Controle.Conexao = CR77LibLogin.HSIS.BDConexao
            Controle.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            Controle.PermiteSelecao = MATRIC.PermiteSelecao
            Controle.AplicaConfiguracao()
            Return True
        End Function

    End Module

End Namespace
