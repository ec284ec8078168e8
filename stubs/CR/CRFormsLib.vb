' Stand-in for the maker's library forms f77InfoSessao (about / session info) and f77DlgRelatEspecial (special reports dialog), reached through default instances in CR77LibView.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace CR77LibView

    Public Module CRFormsLib

        Private mInfoSessao As CRInfoSessao
        Private mDlgRelatEspecial As CRDlgRelatEspecial

        ''' <summary>The session-info form (a new one after the last was closed).</summary>
        Public ReadOnly Property f77InfoSessao As CRInfoSessao
            Get
                If mInfoSessao Is Nothing OrElse mInfoSessao.IsDisposed Then mInfoSessao = New CRInfoSessao
                Return mInfoSessao
            End Get
        End Property

        ''' <summary>The special-reports dialog (a new one after the last was closed).</summary>
        Public ReadOnly Property f77DlgRelatEspecial As CRDlgRelatEspecial
            Get
                If mDlgRelatEspecial Is Nothing OrElse mDlgRelatEspecial.IsDisposed Then mDlgRelatEspecial = New CRDlgRelatEspecial
                Return mDlgRelatEspecial
            End Get
        End Property

    End Module

    ''' <summary>About / session information: system version, user, company, data source, station.</summary>
    Public Class CRInfoSessao
        Inherits VBLibrary.VB6Form

        Private ReadOnly mTexto As New Label

        Public Sub New()
            Text = "Informações da Sessão"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(400, 190)
            mTexto.SetBounds(12, 12, 376, 130)
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            ok.SetBounds(308, 152, 80, 26)
            AddHandler ok.Click, Sub() Close()
            Controls.Add(mTexto)
            Controls.Add(ok)
            AcceptButton = ok
            CancelButton = ok
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            With CR77LibLogin.HSIS
                mTexto.Text = "AdmAvc - Versão " & .VERSAO & vbCrLf & vbCrLf &
                    "Usuário: " & .UsrNome & If(.UsrNomeNivel <> "", " (" & .UsrNomeNivel & ")", "") & vbCrLf &
                    "Empresa: " & .CodEmpresa & " - " & .NomeEmpresa & vbCrLf &
                    "Fonte de dados: " & CR77Lib.CR_oRegConexao.FonteDados & vbCrLf &
                    "Estação: " & .NroEstacao
            End With
            MyBase.OnLoad(e)
        End Sub

    End Class

    ''' <summary>Special reports: this installation has none, and the dialog says so.</summary>
    Public Class CRDlgRelatEspecial
        Inherits VBLibrary.VB6Form

        Public Sub New()
            Text = "Relatórios Especiais"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            ClientSize = New Size(360, 110)
            Dim lbl As New Label With {.Text = "Não há relatórios especiais cadastrados nesta instalação."}
            lbl.SetBounds(12, 16, 336, 40)
            Dim fechar As New Button With {.Text = "Fechar", .DialogResult = DialogResult.Cancel}
            fechar.SetBounds(268, 72, 80, 26)
            AddHandler fechar.Click, Sub() Close()
            Controls.Add(lbl)
            Controls.Add(fechar)
            CancelButton = fechar
        End Sub

    End Class

End Namespace
