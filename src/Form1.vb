' Browses activity groups, the competence groups linked to a chosen activity group, and the
' factors and grades inside a chosen competence group, each on its own tab of SSTab1. Clicking a
' row in grGrade stores the group code and name and fills Grid1. Clicking a row in Grid1 stores
' the competence group and fills GridFat. Those module fields are the shared state that the
' toolbar's include and delete actions and the f77PerfilEdita editor read. Going back to tab 0
' clears the selection and disables the deeper tabs, so a tab opens only after a row in its parent
' grid is clicked.
Imports VBLibrary
Imports ADODB

Public Class Form1
    Inherits MasterForm

    ''' <summary>
    ''' Reads the activity-group list for grGrade. The o76Grupos object takes its connection through
    ''' BD and TipoBanco, while oCompet uses BDConexao and BDClasse; Load sets both from the same
    ''' HSIS values.
    ''' </summary>
    Dim oGrpCrg As New o76Grupos
    ''' <summary>
    ''' Serves both the competence list (pTip 0) and the factor list (pTip 1), and also performs
    ''' deletes, so each caller sets every key it relies on before calling MontaSet or Exclui.
    ''' </summary>
    Dim oCompet As New o76CargoCompet
    Dim oReqCargo As New o76CargoRequisitos
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Filled in Load and passed to CR_f76ChecaUsrPriv before each guarded toolbar action.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    ''' <summary>
    ''' Selection state, set by the grid clicks and read by the loaders, the editor prefill and the
    ''' delete.
    ''' </summary>
    Dim sCodGrupo As String = ""
    Dim sNomeGrupo As String = ""
    Dim sCodGrupoFator As String = ""
    Dim sCodGrpFtNome As String = ""
    Dim sCodFator As String = ""

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MasterFormText("Competências/Habilidades")
        MasterSSTrip.Items.Add("TESTE1")
        btnMax.Visible = False
        btnMin.Visible = False

        Icon = FMDI.Icon
        Top = 45
        Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        lsUsrPrivInd = D_Priv.Competencias

        With oCompet
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With oGrpCrg
            .BD = HSIS.BDConexao
            .TipoBanco = HSIS.BDClasse
        End With

        ' Replaces the instance created by the field initializer.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, "Cargo X Competência")

        ' The grids must be laid out before sMostraGridAtv writes rows into grGrade.
        sGrade()
        sGrid()
        sGridFat()
        sMostraGridAtv()

        ' Tabs 1 and 2 stay disabled until a click loads their grid.
        SSTab1.TabEnabled(1) = False
        SSTab1.TabEnabled(2) = False
        SSTab1.Tab = 0
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L4

        Dim sFormula As String = ""

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrvInclui, 0) Then Exit Sub
                ' On tab 1 the editor is prefilled with the chosen group; on tab 2 it also gets
                ' the chosen competence group.
                If SSTab1.Tab = 1 And sCodGrupo <> "" Then
                    f77PerfilEdita.lblCodGrupoAtv.Caption = sCodGrupo
                    f77PerfilEdita.lblGrupoAtv.Caption = sNomeGrupo
                End If

                If SSTab1.Tab = 2 And sCodGrupoFator <> "" Then
                    f77PerfilEdita.lblCodGrupoAtv.Caption = sCodGrupo
                    f77PerfilEdita.lblGrupoAtv.Caption = sNomeGrupo
                    f77PerfilEdita.lblCodGrupoFator.Caption = sCodGrupoFator
                    f77PerfilEdita.lblGrupofator.Caption = sCodGrpFtNome
                End If

                ' The editor is shown modally, so the refresh below runs only after it closes.
                f77PerfilEdita.Show(1, Nothing)

                If SSTab1.Tab = 1 Then
                    sMontaGridCompetencias()
                ElseIf SSTab1.Tab = 2 Then
                    sMontaGridFatores()
                Else
                    SSTab1.Tab = 0
                End If

                Exit Sub

            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrvExclui, 0) Then Exit Sub
                If oErr.CR_ExibeErros(12, "", 292, "Confirmação", 1) = vbNo Then Exit Sub

                ' The delete is keyed by group and competence group with pExc 0. Only on tab 2
                ' with a factor selected are pExc set to 1 and CodFator passed; for example, with
                ' sCodFator "F1" the call gets pExc 1 and CodFator "F1".
                With oCompet
                    .CodEmpresa = P_EmpCargo
                    .CodGrupo = sCodGrupo
                    .CodGrupoFator = sCodGrupoFator
                    .pExc = 0

                    If SSTab1.Tab = 2 And sCodFator <> "" Then
                        .pExc = 1
                        .CodFator = sCodFator
                    End If

                    .Exclui()
                    ' Runs only when Exclui reports Retorno 0: it resets the toolbar through
                    ' Cancel, logs the group code to the audit trail and returns to tab 0.
                    If .Retorno = 0 Then
                        CRTBAR1.CR_ClicaBotao(crCancela)
                        oAudit.CR_Registra("Cargos-Competência/Exclui/Grupo: " & sCodGrupo)
                        SSTab1.Tab = 0
                    End If
                End With

                Exit Sub

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("1020201")

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crPrvImprime, 0) Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                ' Restricts the report to the current company and P_EmpCargo. For example, with
                ' company "01" and P_EmpCargo "02" the formula is
                ' {EMPRESA_DESCRITOR.dcrCodEmpresa} ='01' AND
                ' {EMPRESA_DESCRITOR.dcrCodEmpCargo}='02'.
                sFormula = "{EMPRESA_DESCRITOR.dcrCodEmpresa} ='" & HSIS.CodEmpresa & "'"
                sFormula = sFormula & " AND {EMPRESA_DESCRITOR.dcrCodEmpCargo}='" & P_EmpCargo & "'"
                Report1.SelectionFormula = sFormula
                Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
                Report1.ReportFileName = CR_f76MontaNomeExterno("rcccpt", False, 0)

                ' If Action(1) returns False, the report manager's own error code and message are
                ' shown.
                If Not Report1.Action(1) Then
                    oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If

                Me.Cursor = Cursors.Default
        End Select

        Exit Sub

' Any error in the handler lands here; the cursor is restored first because IMPRIME sets the wait
' cursor.
L4:     Me.Cursor = Cursors.Default
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Exit Sub

    End Sub

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so the toolbar state is reapplied whenever the form regains
        ' focus.
        CRTBAR1.CR_SetBarra("102021")
    End Sub

    Private Sub sMostraGridAtv()
        On Error GoTo L1

        Dim iCont As Short

        Me.Cursor = Cursors.WaitCursor

        ' Setting Rows to 1 drops the old data rows; the grid is then resized to fill its height.
        ' For example, a Height of 2350 gives 2350/235 + 2 = 12 rows.
        With grGrade
            .Rows = 1
            .Rows = CInt((.Height / 235.0F) + 2)
        End With

        With oGrpCrg
            .CodEmpresa = P_EmpCargo
            .TotalSet = True
            .MontaSet()
            If .Retorno = 0 Then
                iCont = 1

                ' Each record is written at row iCont. Whenever the next index passes the last
                ' row, one row is added. For example, with 12 rows, writing row 11 makes iCont 12,
                ' which is greater than 11, so Rows becomes 13. This leaves a blank row after the
                ' last record, and the click handlers treat that blank row as "no selection".
                Do While .Retorno = 0
                    grGrade.Row = iCont
                    grGrade.Col = 0
                    grGrade.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grGrade.Text = .CodGrupo
                    grGrade.Col = 1
                    grGrade.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grGrade.Text = .Denominacao

                    iCont = iCont + 1
                    If iCont > grGrade.Rows - 1 Then grGrade.Rows = iCont + 1
                    .LeProximo()
                    ' Lets the UI process messages while a long list loads.
                    VB6Methods.DoEvents6()
                Loop
            End If
        End With

' Reached both normally and through Resume after an error, so the toolbar and cursor are reset on
' every path.
L0:     CRTBAR1.CR_SetBarra("1020201")
        Me.Cursor = Cursors.Arrow

        Exit Sub

L1:     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    Private Sub grGrade_Click() Handles grGrade.Click
        With grGrade
            .Col = 0
            ' A blank code cell, such as a spare row, cancels instead of selecting.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crCancela)
                Exit Sub
            End If

            .HighLight = MSFlexGridLib.HighLightSettings.flexHighlightAlways

            sCodGrupo = .Text
            .Col = 1
            sNomeGrupo = .Text

            TxNomeGrupoAtv_000.Text = sCodGrupo & " - " & sNomeGrupo
            TxNomeGrupoAtv_001.Text = sCodGrupo & " - " & sNomeGrupo

            sMontaGridCompetencias()
            ' Setting Col to 0 and ColSel to the last column highlights the whole clicked row.
            .Col = 0
            .ColSel = .Cols - 1
        End With

    End Sub

    Private Sub sMontaGridCompetencias()
        On Error GoTo L1

        Dim iCont As Short

        Me.Cursor = Cursors.WaitCursor

        With Grid1
            .Rows = 1
            .Rows = CInt((.Height / 235.0F) + 2)
        End With

        With oCompet
            .CodEmpresa = P_EmpCargo
            .CodGrupo = sCodGrupo
            .TotalSet = True
            .pTip = 0
            .MontaSet()

            ' If the first MontaSet call returns no record or fails, tab 1 is disabled and the
            ' grid keeps only the blank rows from the reset above.
            If .Retorno <> 0 Then
                SSTab1.TabEnabled(1) = False
                Me.Cursor = Cursors.Default
                Exit Sub

            End If

            SSTab1.TabEnabled(1) = True

            iCont = 1
            Do While .Retorno = 0
                Grid1.Row = iCont
                Grid1.Col = 0
                Grid1.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                Grid1.Text = .CodGrupoFator
                Grid1.Col = 1
                ' The competence group name is looked up one row at a time through oModObj.
                Grid1.Text = oModObj.CR_f76GetNomeGrupoFator(.CodGrupoFator)

                iCont = iCont + 1
                If iCont > Grid1.Rows - 1 Then Grid1.Rows = iCont + 1
                .LeProximo()
                VB6Methods.DoEvents6()
            Loop

        End With

L0:     Me.Cursor = Cursors.Default
        Exit Sub

L1:     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        With Grid1
            .Col = 0
            ' The same blank-row rule as grGrade_Click applies here.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crCancela)
                Exit Sub
            End If

            .HighLight = MSFlexGridLib.HighLightSettings.flexHighlightAlways

            sCodGrupoFator = .Text
            .Col = 1
            sCodGrpFtNome = .Text

            TxNomeGrupoCompet.Text = sCodGrupoFator & " - " & sCodGrpFtNome

            sMontaGridFatores()
            ' The toolbar is switched to the row-selected pattern that GridFat_Click also uses.
            CRTBAR1.CR_SetBarra("2010102")
            .Col = 0
            .ColSel = .Cols - 1
        End With
    End Sub

    Private Sub sMontaGridFatores()
        On Error GoTo L1

        Dim iCont As Short

        Me.Cursor = Cursors.WaitCursor

        With GridFat
            .Rows = 1
            .Rows = CInt((.Height / 235.0F) + 2)
        End With

        With oCompet
            .CodEmpresa = P_EmpCargo
            .CodGrupo = sCodGrupo
            .CodGrupoFator = sCodGrupoFator
            ' CodFator is cleared so the pTip 1 query lists every factor of the competence group.
            .CodFator = ""
            .pTip = 1
            .MontaSet()

            ' Unlike sMontaGridCompetencias, an empty result here leaves tab 2's enabled state
            ' unchanged.
            If .Retorno <> 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            SSTab1.TabEnabled(2) = True

            iCont = 1
            Do While .Retorno = 0
                GridFat.Row = iCont
                GridFat.Col = 0
                GridFat.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                GridFat.Text = .CodFator
                GridFat.Col = 1
                ' Column 1 gets the description from CAD_FATOR and column 2 gets the grade order.
                GridFat.Text = fGetDescrFator(.CodGrupoFator, .CodFator)
                GridFat.Col = 2
                GridFat.Text = .OrdemGrau

                iCont = iCont + 1
                If iCont > GridFat.Rows - 1 Then GridFat.Rows = iCont + 1
                .LeProximo()
                VB6Methods.DoEvents6()
            Loop
        End With


L0:     Me.Cursor = Cursors.Default
        Exit Sub

L1:     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela - sMontaGridFatores", 0)
        Resume L0

    End Sub

    ''' <summary>
    ''' Returns a factor's DenominacaoFator from CAD_FATOR, matched by both codes. It returns ""
    ''' when no row matches, when the field is null, or when any error occurs, because L1 resumes
    ''' silently to L0.
    ''' </summary>
    Public Function fGetDescrFator(ByVal pCodGrupo As String, ByVal pCdFator As String) As String
        On Error GoTo L1

        Dim sSQL As String = "SELECT * FROM CAD_FATOR "
        Dim oRSTmp As ADODB.Recordset
        Dim DenomFator As String = ""

        fGetDescrFator = ""

        ' Embedded single quotes are doubled, so "D'X" becomes 'D''X'; appending "" turns Nothing
        ' into an empty string.
        sSQL = sSQL & " WHERE CodGrupoFator='" & Replace(pCodGrupo & "", "'", "''") & "'"
        sSQL = sSQL & " AND CodFator='" & Replace(pCdFator & "", "'", "''") & "'"

        oRSTmp = HSIS.BDConexao.Execute(sSQL, , 0)

        If Not oRSTmp.EOF Then
            If Not IsDBNull(oRSTmp.Fields("DenominacaoFator").Value) Then
                DenomFator = oRSTmp.Fields("DenominacaoFator").Value
            End If

            fGetDescrFator = DenomFator & ""
        End If

' The recordset is closed here on the success path, the no-row path and the error path.
L0:     D_FechaRecordset(oRSTmp)
        oRSTmp = Nothing

        Exit Function

L1:     Resume L0

    End Function

    ''' <summary>
    ''' Lays out the header row of grGrade. The row count here uses 230, while the loaders divide by
    ''' 235, so the first reload can change the row count slightly.
    ''' </summary>
    Public Sub sGrade()

        With grGrade
            .Clear()

            .Cols = 2
            .Rows = CInt((.Height / 230.0F) + 2)
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1095
            ' The name column takes the grid width minus 1400.
            .ColWidth(1) = .Width - 1400

            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
        End With
    End Sub

    ''' <summary>
    ''' Lays out the header row of Grid1, with fixed column widths.
    ''' </summary>
    Public Sub sGrid()

        With Grid1
            .Clear()

            .Cols = 2
            .Rows = CInt((.Height / 230.0F) + 2)
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .ColWidth(0) = 1500
            .ColWidth(1) = 6800

            .Row = 0
            .Col = 0
            .Text = "Grupo Atv"
            .Col = 1
            .Text = "Descr. do Fator"
        End With
    End Sub

    Public Sub sGridFat()
        With GridFat
            .Clear()

            .Cols = 3
            .Rows = CInt((.Height / 230.0F) + 2)
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom

            .ColWidth(0) = 1200
            .ColWidth(1) = 6000
            ' 1200 * 0.75 gives a grade column 900 wide.
            .ColWidth(2) = 1200 * 0.75

            .Row = 0
            .Col = 0
            .Text = "Cód. Fator"
            .Col = 1
            .Text = "Descr. do Fator"
            .Col = 2
            .Text = "Grau"
        End With
    End Sub

    Private Sub GridFat_Click() Handles GridFat.Click
        ' sCodFator is cleared first, so clicking a blank row leaves no factor selected, and a
        ' later delete falls back to pExc 0.
        sCodFator = ""
        If GridFat.TextMatrix(GridFat.RowSel, 0) <> "" Then
            CRTBAR1.CR_SetBarra("2010102")
            sCodFator = GridFat.TextMatrix(GridFat.RowSel, 0)
            ' The grade in column 2 is passed along with the two codes to fetch the factor and
            ' grade descriptions.
            TxDescFator.Text = oModObj.CR_f76GetDescrFator(sCodGrupoFator, sCodFator, GridFat.TextMatrix(GridFat.RowSel, 2))
            TxDescGrau.Text = oModObj.CR_f76GetDescrGrau(sCodGrupoFator, sCodFator, GridFat.TextMatrix(GridFat.RowSel, 2))
            GridFat.Col = 0
            GridFat.ColSel = GridFat.Cols - 1
        End If
    End Sub

    Private Sub GridFat_DblClick() Handles GridFat.DblClick
        ' sCodFator is cleared and not set again here; the editor gets the factor code, name and
        ' grade straight from the selected row's three cells.
        sCodFator = ""
        If GridFat.TextMatrix(GridFat.RowSel, 0) <> "" Then
            f77PerfilEdita.lblCodGrupoAtv.Caption = sCodGrupo
            f77PerfilEdita.lblGrupoAtv.Caption = sNomeGrupo
            f77PerfilEdita.lblCodGrupoFator.Caption = sCodGrupoFator
            f77PerfilEdita.lblGrupofator.Caption = sCodGrpFtNome
            f77PerfilEdita.txCdFator.Text = GridFat.TextMatrix(GridFat.RowSel, 0)
            f77PerfilEdita.lblFator.Caption = GridFat.TextMatrix(GridFat.RowSel, 1)
            f77PerfilEdita.txGrau.Text = GridFat.TextMatrix(GridFat.RowSel, 2)
            ' The editor opens modally, and once it closes the form returns to tab 0.
            f77PerfilEdita.Show(1, Nothing)
            SSTab1.Tab = 0
        End If
    End Sub

    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click
        ' Returning to tab 0 clears the group code and name, rebuilds the two deeper grids as
        ' empty, disables their tabs and resets the toolbar through Cancel.
        If SSTab1.Tab = 0 Then
            sCodGrupo = ""
            sNomeGrupo = ""
            sGrid()
            sGridFat()
            SSTab1.TabEnabled(1) = False
            SSTab1.TabEnabled(2) = False
            CRTBAR1.CR_ClicaBotao(crCancela)
            Exit Sub
        End If

        ' Returning to tab 1 clears the factor selection and its descriptions, empties GridFat and
        ' disables tab 2. Selecting tab 2 changes nothing here.
        If SSTab1.Tab = 1 Then
            sCodFator = ""
            TxDescGrau.Text = ""
            TxDescFator.Text = ""
            sGridFat()
            SSTab1.TabEnabled(2) = False
        End If
    End Sub
End Class
