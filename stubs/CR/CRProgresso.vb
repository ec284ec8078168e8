' Stand-in for the maker's progress window (CR77Lib.oProgresso) and calendar popup (CR77Lib.oCalend).
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace CR77Lib

    Public Module CRProgressoGlobais
        Public oProgresso As New CRProgresso
        Public oCalend As New CRCalendario
    End Module

    ''' <summary>A small modeless window with a title, a message, a bar and (optionally) a Cancel button.</summary>
    Public Class CRProgresso

        Public Property CR_iAtivaGlobal As Boolean
        Public Property CR_iPermiteInterromper As Boolean
        Public Property CR_iTituloJanela As String = ""
        Public Property CR_iTituloProcesso As String = ""

        Private mJanela As Form
        Private mProcesso As Label
        Private mMensagem As Label
        Private mBarra As ProgressBar
        Private mCancela As Button
        Private mCancelado As Boolean

        ''' <summary>Shows/updates the window ("" keeps the previous message; pct 0..100) and lets events run. True = the user asked to cancel.</summary>
        Public Function CR_SetProgresso(ByVal Mensagem As String, ByVal Percentual As Double) As Boolean
            If mJanela Is Nothing OrElse mJanela.IsDisposed Then Cria()
            mJanela.Text = CR_iTituloJanela
            mProcesso.Text = CR_iTituloProcesso
            If "" & Mensagem <> "" Then mMensagem.Text = Mensagem
            mBarra.Value = CInt(Math.Max(0, Math.Min(100, Percentual)))
            mCancela.Visible = CR_iPermiteInterromper
            If Not mJanela.Visible Then mJanela.Show()
            Application.DoEvents()
            Return mCancelado
        End Function

        ''' <summary>Closes the window (nothing happens when none is shown).</summary>
        Public Sub CR_Termina()
            If mJanela IsNot Nothing AndAlso Not mJanela.IsDisposed Then
                mJanela.Close()
                mJanela.Dispose()
            End If
            mJanela = Nothing
            mCancelado = False
        End Sub

        Private Sub Cria()
            mCancelado = False
            mJanela = New Form With {.FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                     .ClientSize = New Size(380, 120), .MinimizeBox = False, .MaximizeBox = False, .ControlBox = False,
                                     .ShowInTaskbar = False, .TopMost = True}
            mProcesso = New Label With {.AutoSize = False, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
            mProcesso.SetBounds(10, 8, 360, 18)
            mMensagem = New Label With {.AutoSize = False, .AutoEllipsis = True}
            mMensagem.SetBounds(10, 30, 360, 18)
            mBarra = New ProgressBar With {.Minimum = 0, .Maximum = 100}
            mBarra.SetBounds(10, 54, 360, 20)
            mCancela = New Button With {.Text = "Cancelar"}
            mCancela.SetBounds(290, 84, 80, 26)
            AddHandler mCancela.Click, Sub() mCancelado = True
            mJanela.Controls.AddRange(New Control() {mProcesso, mMensagem, mBarra, mCancela})
        End Sub

    End Class

    ''' <summary>The calendar popup.</summary>
    Public Class CRCalendario

        ''' <summary>Shows a modal calendar (starting at the given date, else today); the picked date, or Nothing when cancelled.</summary>
        Public Function CR_GetData(ByVal DataInicial As String) As Object
            Using f As New Form
                f.Text = "Calendário"
                f.FormBorderStyle = FormBorderStyle.FixedDialog
                f.StartPosition = FormStartPosition.CenterScreen
                f.MinimizeBox = False
                f.MaximizeBox = False
                f.ShowInTaskbar = False
                Dim cal As New MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(8, 8)}
                Dim d As Date
                If Date.TryParse("" & DataInicial, d) Then cal.SetDate(d) Else cal.SetDate(Date.Today)
                f.Controls.Add(cal)
                f.ClientSize = New Size(cal.Width + 16, cal.Height + 52)
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                ok.SetBounds(f.ClientSize.Width - 176, cal.Bottom + 12, 80, 26)
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                cancela.SetBounds(f.ClientSize.Width - 88, cal.Bottom + 12, 80, 26)
                f.Controls.Add(ok)
                f.Controls.Add(cancela)
                f.AcceptButton = ok
                f.CancelButton = cancela
                AddHandler cal.DateSelected, Sub() f.DialogResult = DialogResult.OK
                If f.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return cal.SelectionStart.Date
            End Using
        End Function

    End Class

End Namespace
