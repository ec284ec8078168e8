' Prints a position description report from this form. On load, the form sets up the report
' preview and decides which of the two print options the user may choose. The toolbar's IMPRIME
' button calls sImprime, which builds a format mask, a record selection formula and four named
' formulas. It then logs the main report and every subreport onto the server and runs the report.
' Errors from either step are shown through CR_ExibeErros, and the mouse pointer is set back to
' default afterwards.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6.ControlArrayExtender
Friend Class f77CargoDescricaoImprime
    Inherits VBLibrary.VB6Form
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    '
    Private Sub sImprime()
        On Error GoTo RotErro

        Dim vFormat As String
        Dim I As Short
        Const vTitulo As String = "Impressão"
        Dim vSubReport As String
        Dim X As Short
        Dim vFormula As String

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Reads at most 30 characters of D_crgCboFormat and stops at the first space. Each "@"
        ' becomes "X", each "\" is dropped and other characters are copied, so "@@@\-@@" gives
        ' "XXX-XX".
        vFormat = ""
        For I = 1 To 30
            Select Case VB.Mid(D_DES.D_crgCboFormat, I, 1)
                Case " "
                    Exit For
                Case "@"
                    vFormat = vFormat & "X"
                Case "\"
                Case Else
                    vFormat = vFormat & VB.Mid(D_DES.D_crgCboFormat, I, 1)
            End Select
        Next I

        ' An empty SubreportToChange makes this first logon apply to the main report.
        Report1.SubreportToChange = ""
        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        ' Option 0 selects every record of the company, keeping only rows with Habilitado = 0 when
        ' the checkbox is ticked. Otherwise the selection is the single code in D_crgCodCargo.
        If optOpc(0).Value = True Then
            vFormula = "{CES_CARGO.CodEmpresa} = '" & CR77Lib.P_EmpCargo & "'"
            If chkCargosHabilitados.Value = VBLibrary.VBRUN.CheckBoxConstants.vbChecked Then vFormula = vFormula & " AND {CES_CARGO.Habilitado} = 0"
            Report1.SelectionFormula = vFormula
        Else
            Report1.SelectionFormula = "{CES_CARGO.CodEmpresa} = '" & CR77Lib.P_EmpCargo & "' and {CES_CARGO.CodCargo} = '" & D_DES.D_crgCodCargo & "'"
        End If

        ' Each value is wrapped in single quotes as a string literal. The second argument indexes
        ' the formulas 0 to 3.
        Report1.SetFormula("maskImpCBO= '" & vFormat & "'", 0)
        Report1.SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 1)
        Report1.SetFormula("CodEmpLocal= '" & CR77LibLogin.HSIS.CodEmpresa & "'", 2)
        Report1.SetFormula("CustomID= '" & CR77LibLogin.HSIS.CustomID & "'", 3)

        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rcdscg", False, 0)

        ' Each subreport is made current in turn before its own logon, using the same connection
        ' credentials.
        For X = 0 To (Report1.GetNSubreports() - 1)
            vSubReport = Report1.GetNthSubreportName(X)
            Report1.SubreportToChange = vSubReport
            Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
        Next

        ' A false result from Action(1) shows the report's own error code and message.
        If Report1.Action(1) Then
        Else
            I = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, vTitulo, 0)
        End If

Rot0:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

RotErro:
        ' Resumes at Rot0 so the hourglass pointer is always cleared.
        I = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, vTitulo, 0)
        Resume Rot0
    End Sub


    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo RotErro

        Select Case Button.Key
            ' Exits right after unloading, so the pointer reset at Rot1 is skipped.
            Case "SAI"
                Call VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                Call sImprime()
            Case Else
        End Select


Rot1:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub


RotErro:
        Dim I As Short
        I = CR77Lib.oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Operação", 0)
        Resume Rot1
    End Sub


    Private Sub Form_Load() Handles MyBase.Load


        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, "Descrição e Especificação do Cargo")

        Call CRTBAR1.CR_MostraTitulo(False)
        Call CRTBAR1.CR_SetBarra("0000001")

        ' In module 5, only the single-record option can be used.
        If CR77LibLogin.HSIS.NroModulo = 5 Then
            optOpc(1).Value = True
            optOpc(0).Enabled = False
        End If

        ' Without a current code, the single-record option is disabled.
        If D_DES.D_crgCodCargo = "" Then
            optOpc(1).Enabled = False
        End If
    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    End Sub
End Class
