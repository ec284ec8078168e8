' Stand-in for the maker's report engine host CRRelMgr80.CRGerenciadorRelatorios (and CR77LibRelats.CR_s77SetRPreviewDim, CR77Lib.CR_f76MontaNomeExterno): nothing is rendered; Action writes the request to a text file in the report output folder and shows it in a plain preview window.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Configuration
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace CRRelMgr80

    ''' <summary>A report request: file, selection formula, formulas and data source; Action(1) writes and shows it.</summary>
    Public Class CRGerenciadorRelatorios

        Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)
        Private ReadOnly mLogons As New List(Of String)

        Public Property SubreportToChange As String = ""
        Public Property SelectionFormula As String = ""
        Public Property ReportFileName As String = ""
        Public Property CodErro As Integer
        Public Property MsgErro As String = ""
        ''' <summary>The text file written by the last Action.</summary>
        Public ReadOnly Property ArquivoPedido As String = ""

        Friend TituloPreview As String = ""
        Friend TamanhoPreview As Size = New Size(800, 600)

        ''' <summary>Records the data source and user the report (or the current subreport) logs on with; the password is not kept.</summary>
        Public Sub LogOnServer(ByVal FonteDados As String, ByVal UserID As String, ByVal UserPWD As String)
            Dim alvo As String = If(Trim("" & SubreportToChange) = "", "(principal)", SubreportToChange)
            mLogons.Add(alvo & ": fonte de dados " & FonteDados & ", usuário " & UserID)
        End Sub

        ''' <summary>No .rpt is read, so there are no subreports.</summary>
        Public Function GetNSubreports() As Integer
            Return 0
        End Function

        Public Function GetNthSubreportName(ByVal Indice As Integer) As String
            Return ""
        End Function

        ''' <summary>Sets formula slot n ("Nome= valor").</summary>
        Public Sub SetFormula(ByVal Formula As String, ByVal Indice As Integer)
            mFormulas(Indice) = Formula
        End Sub

        ''' <summary>Output folder: appSettings DiretorioRelatorios, else a folder under the temp path.</summary>
        Friend Shared Function PastaSaida() As String
            Dim p As String = ConfigurationManager.AppSettings("DiretorioRelatorios")
            If String.IsNullOrEmpty(p) Then p = Path.Combine(Path.GetTempPath(), "AdmAvcRelatorios")
            Return p
        End Function

        ''' <summary>Writes the request to a text file (1 = and shows it in the preview window). True when done; otherwise CodErro/MsgErro say why.</summary>
        Public Function Action(ByVal Modo As Integer) As Boolean
            CodErro = 0
            MsgErro = ""
            Try
                If Trim("" & ReportFileName) = "" Then
                    CodErro = 20504
                    MsgErro = "Nome do arquivo do relatório não informado."
                    Return False
                End If
                Dim nome As String = ReportFileName.Replace("\", "/")
                nome = Path.GetFileNameWithoutExtension(nome.Substring(nome.LastIndexOf("/"c) + 1))
                Dim pasta As String = PastaSaida()
                Directory.CreateDirectory(pasta)
                Dim arq As String = Path.Combine(pasta, nome & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") & ".txt")
                Dim texto As String = Pedido()
                File.WriteAllText(arq, texto, Encoding.UTF8)
                _ArquivoPedido = arq
                If Modo = 1 Then Mostra(texto)
                Return True
            Catch ex As Exception
                CodErro = 20500
                MsgErro = "Não foi possível gerar o relatório: " & ex.Message
                Return False
            End Try
        End Function

        Private Function Pedido() As String
            Dim sb As New StringBuilder
            sb.AppendLine("Relatório: " & ReportFileName)
            sb.AppendLine("Gerado em: " & DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss"))
            For Each l As String In mLogons
                sb.AppendLine("Conexão " & l)
            Next
            sb.AppendLine("Fórmula de seleção: " & SelectionFormula)
            sb.AppendLine("Fórmulas:")
            For Each par As KeyValuePair(Of Integer, String) In mFormulas
                sb.AppendLine("  [" & par.Key & "] " & par.Value)
            Next
            Return sb.ToString()
        End Function

        Private Sub Mostra(texto As String)
            Dim f As New Form
            f.Text = If(TituloPreview = "", "Visualização do relatório", TituloPreview)
            f.StartPosition = FormStartPosition.CenterScreen
            f.Size = TamanhoPreview
            Dim t As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill}
            t.Font = New Font(FontFamily.GenericMonospace, 9)
            t.Text = texto.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)
            f.Controls.Add(t)
            f.Show()
        End Sub

    End Class

End Namespace

Namespace CR77LibRelats

    Public Module CRRelatsLib

        ''' <summary>Sets the caption and size of a report's preview window (80% of the screen's working area).</summary>
        Public Sub CR_s77SetRPreviewDim(ByVal Relatorio As CRRelMgr80.CRGerenciadorRelatorios, ByVal Titulo As String)
            If Relatorio Is Nothing Then Exit Sub
            Relatorio.TituloPreview = "" & Titulo
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            Relatorio.TamanhoPreview = New Size(CInt(area.Width * 0.8), CInt(area.Height * 0.8))
        End Sub

    End Module

End Namespace

Namespace CR77Lib

    Public Module CRRelatoriosLib

        ''' <summary>Full name of a report file: DiretorioRoot & "RELATS\" & base & ".rpt".</summary>
        Public Function CR_f76MontaNomeExterno(ByVal NomeBase As String, Optional ByVal Flag As Boolean = False, Optional ByVal Opcao As Integer = 0) As String
            Return CR77LibLogin.HSIS.DiretorioRoot & "RELATS\" & NomeBase & ".rpt"
        End Function

    End Module

End Namespace
