' Stand-in for the Windows calculator (calc.exe) that MDIDesenv starts with Shell: a plain window
' titled "Calculadora" that evaluates an arithmetic expression. While it is open it registers its
' title in the folder of running stand-in programs, where CR77LibWAPI.CR_f76Executando looks.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class Calculadora
    Inherits Form

    Private WithEvents txExpr As New TextBox With {.Dock = DockStyle.Top}
    Private lblResult As New Label With {.Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleRight}

    Public Shared Sub Main()
        Dim registro As String = IO.Path.Combine(IO.Path.GetTempPath(), "CRProgramas")
        IO.Directory.CreateDirectory(registro)
        Dim arquivo As String = IO.Path.Combine(registro, "Calculadora")
        IO.File.WriteAllText(arquivo, CStr(Process.GetCurrentProcess().Id))
        Try
            Application.Run(New Calculadora)
        Finally
            IO.File.Delete(arquivo)
        End Try
    End Sub

    Public Sub New()
        Text = "Calculadora"
        ClientSize = New Drawing.Size(260, 60)
        Controls.Add(lblResult)
        Controls.Add(txExpr)
    End Sub

    Private Sub txExpr_KeyDown(sender As Object, e As KeyEventArgs) Handles txExpr.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Try
            lblResult.Text = CStr(New Data.DataTable().Compute(txExpr.Text.Replace(",", "."), ""))
        Catch ex As Exception
            lblResult.Text = ex.Message
        End Try
    End Sub
End Class
