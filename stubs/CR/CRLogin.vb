' Stand-in for the maker's sign-in dialog (CR77LibLogin): a plain window asking the user name; there is no password store.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace CR77LibLogin

    ''' <summary>Asks the user name (OK / Cancelar).</summary>
    Public Class CRLoginDialogo
        Inherits Form

        Public WithEvents txUsuario As New TextBox
        Public WithEvents cmdOK As New Button
        Public WithEvents cmdCancela As New Button
        Private lblUsuario As New Label

        Public Sub New(titulo As String, usuario As String, permiteOutroUsuario As Boolean)
            Text = titulo
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(300, 90)

            lblUsuario.Text = "Usuário:"
            lblUsuario.Location = New Point(12, 15)
            lblUsuario.AutoSize = True
            txUsuario.Location = New Point(80, 12)
            txUsuario.Size = New Size(205, 20)
            txUsuario.Text = usuario
            txUsuario.ReadOnly = Not permiteOutroUsuario AndAlso usuario <> ""

            cmdOK.Text = "OK"
            cmdOK.Location = New Point(129, 52)
            cmdOK.DialogResult = DialogResult.OK
            cmdCancela.Text = "Cancelar"
            cmdCancela.Location = New Point(210, 52)
            cmdCancela.DialogResult = DialogResult.Cancel

            Controls.AddRange(New Control() {lblUsuario, txUsuario, cmdOK, cmdCancela})
            AcceptButton = cmdOK
            CancelButton = cmdCancela
        End Sub

        ''' <summary>The name typed.</summary>
        Public ReadOnly Property Usuario As String
            Get
                Return txUsuario.Text
            End Get
        End Property

    End Class

End Namespace
