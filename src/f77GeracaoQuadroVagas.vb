''' <summary>
''' Builds an initial vacancy table for one month by giving every person in the selected personnel
''' set a new approved, occupied vacancy and a matching occupation record. Form_Load connects both
''' data objects to the shared HSIS connection, fills the person-type list from TIPO_PESSOA and
''' increments I_ProcGeracaoAtivo, which Form_Unload decrements. cmdGeraQL_Click validates the month
''' and turns the selected types into a filter. After confirmation it deletes the existing table for
''' the chosen scope, then walks the personnel set to save vacancies and occupations. Progress is
''' reported through CR77Lib.oProgresso and the outcome is audited.
''' </summary>
Friend Class f77GeracaoQuadroVagas
    Inherits VBLibrary.VB6Form
    '77 - Quadro de Vagas

    Private oQdrVag As o77QuadroVagas = New o77QuadroVagas
    ''' <summary>
    ''' Reused for every occupation record in the generation loop; its connection is set in
    ''' Form_Load.
    ''' </summary>
    Private oOcpVag As o77OcupacaoVagas = New o77OcupacaoVagas
    Private lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Built in InitializeComponents, so index 0 is opAbrang_001 and index 1 is opAbrang_000; with
    ''' index 0 selected, an empty company code is used as the scope.
    ''' </summary>
    Public opAbrang As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        opAbrang = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opAbrang_001, opAbrang_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Each item reads "code - name" in ascending code order; cmdGeraQL_Click reads the code back
    ''' as the text before the first "-".
    ''' </summary>
    Private Sub sListaTpPess()
        On Error GoTo TrataErro

        Dim lSql As String

        lSql = "Select * from TIPO_PESSOA Order by tppCodTipoPessoa ASC"

        Me.lstTpPess.Clear()
        Dim RdoQry As ADODB.Recordset = HSIS.BDConexao.Execute(lSql, , 0)

        While Not RdoQry.EOF
            lstTpPess.AddItem((RdoQry.Fields("tppCodTipoPessoa").Value & " - " & RdoQry.Fields("tppDenominacao").Value), -1)
            RdoQry.MoveNext()
        End While
Sair:
        ' Skips Close when the query never returned a recordset.
        If Not RdoQry Is Nothing Then
            RdoQry.Close()
        End If
        RdoQry = Nothing

        Exit Sub

TrataErro:
        ' A handler result of 5 resumes at the statement after the failing one; any other result
        ' closes the recordset and leaves.
        Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoas")
            Case 5
                Resume Next
        End Select
        Resume Sair
    End Sub

    Private Sub cmdDesmTpPess_Click() Handles cmdDesmTpPess.Click
        Dim i As Short
        For i = 0 To Me.lstTpPess.ListCount - 1
            lstTpPess.Selected(i) = False
        Next i
    End Sub

    Private Sub cmdGeraQL_Click() Handles cmdGeraQL.Click

        Dim liItemBD As Short

        Dim lTipoPessoaSelecionado As String = ""
        Dim liItemLista As Short
        Dim lDtIniVig As Date, lDtFimVig As Date
        Dim lNroRegs As Integer
        Dim lNroVaga As Integer
        Dim liI As Integer
        Dim lPercent As Double
        Dim lUltimaEmp As String = ""

        On Error GoTo TrataErro

        ' A nonzero result means the month is invalid, so message 535 is shown and nothing is
        ' generated.
        If oLib.CR_fValidaCompetencia(txeCompet.FormattedText) <> 0 Then
            liItemBD = oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
            txeCompet.SetFocus()
            Exit Sub
        End If

        lDtIniVig = oLib.CR_fExtendCompetencia(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
        ' Last day of the month: a start of 1 March plus one month is 1 April, minus one day is 31
        ' March.
        lDtFimVig = VBLibrary.VB6VariantMethods.DateAdd6("d", -1, VBLibrary.VB6VariantMethods.DateAdd6("m", 1, lDtIniVig))

        lTipoPessoaSelecionado = ""
        If lstTpPess.SelCount > 0 Then
            For liItemLista = 0 To Me.lstTpPess.ListCount - 1
                If Me.lstTpPess.Selected(liItemLista) Then

                    ' liItemBD starts at 0 here and counts selected items, so a comma goes before
                    ' every code except the first.
                    liItemBD = liItemBD + 1
                    If liItemBD > 1 Then lTipoPessoaSelecionado = lTipoPessoaSelecionado & ","

                    ' An item "12 - Name" becomes "$[12]"; selecting codes 3 and 12 gives
                    ' "$[3],$[12]", and no selection leaves the filter empty.
                    lTipoPessoaSelecionado = lTipoPessoaSelecionado & "$[" & Trim(Mid(Me.lstTpPess.List(liItemLista), 1, InStr(Me.lstTpPess.List(liItemLista), "-") - 1)) & "]"
                End If
            Next liItemLista
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        With oQdrVag
            .CodEmpresa = If(opAbrang(0).Value = True, "", HSIS.CodEmpresa)
            .TotalSet = True
            .MontaSetGeral()

            ' A Retorno of 0 means a table already exists for this scope; answering No skips the
            ' whole generation.
            If .Retorno = 0 Then

                If VBLibrary.VB6Methods.MsgBox6("Já existe um quadro de vagas! Sobrepõe o quadro atual pela nova geração?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirmação") = MsgBoxResult.No Then GoTo Sair

                ' Resets the scope before deleting, so the deletion covers the same companies as
                ' the check.
                .CodEmpresa = If(opAbrang(0).Value = True, "", HSIS.CodEmpresa)
                .ExcluiGeral() 'Remove o quadro de vagas atual
            End If
        End With

        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Geração do Quadro de Vagas Inicial"
            .CR_iTituloProcesso = "Gerando..."
            liItemBD = .CR_SetProgresso("", 0)
        End With

        ' The new vacancies start from a clean object, not from the table just replaced.
        oQdrVag = New o77QuadroVagas With {.BDClasse = HSIS.BDClasse, .BDConexao = HSIS.BDConexao}
        With oQdrVag
            .CodEmpresa = If(opAbrang(0).Value = True, "", HSIS.CodEmpresa)
            .Competencia = CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
            .DtIniVig = lDtIniVig
            .DtFimVig = lDtFimVig
            .ListaTpPessoas = lTipoPessoaSelecionado
            .TotalSet = True
            ' The record count both blocks an empty run and scales the progress bar.
            lNroRegs = .CalcNroRegs()
            If lNroRegs = 0 Then
                VBLibrary.VB6Methods.MsgBox6("Nenhum colaborador foi selecionado!", MsgBoxStyle.Critical, "Crítica")
                GoTo Sair
            End If
            .MontaSetPessoal()
            If .Retorno = 0 Then 'Selecionou Registros
                ' With 200 records each step adds 0.5, so the bar reads 25 after 50 records.
                lPercent = 100 / lNroRegs
                liI = 0
                ' Runs until LeProximoPessoal leaves a nonzero Retorno.
                While oQdrVag.Retorno = 0
                    ' Numbering restarts at 1 whenever the company changes between consecutive
                    ' records, so each run of one company is numbered 1, 2, 3 and so on.
                    If lUltimaEmp <> oQdrVag.CodEmpresa Then
                        lUltimaEmp = oQdrVag.CodEmpresa
                        lNroVaga = 0
                    End If

                    lNroVaga = lNroVaga + 1

                    With oQdrVag
                        ' A "000" parameter keeps the shared code "000"; otherwise the vacancy
                        ' uses the current company's code.
                        .CodEmpLotacao = If(CR77Lib.P_EmpLotac = "000", "000", .CodEmpresa)
                        .CodEmpCargo = If(CR77Lib.P_EmpCargo = "000", "000", .CodEmpresa)
                        .NroVaga = lNroVaga
                        .CompetenciaCriacao = CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
                        .DataCriacao = lDtIniVig
                        .Situacao = crEnumSituacaoVaga.crVagaAprovada
                        .DataAprovacao = lDtIniVig
                        .CodAprovador = 0
                        .Desabilitada = 0
                        .Ocupada = crEnumOcupacaoVaga.crVagaOcupada
                        ' Key lookup comes before Salva(1); a nonzero Retorno stops the loop and
                        ' leaves records already saved in place.
                        .BuscaChave()
                        .Salva(1)
                        If .Retorno <> 0 Then 'Não Retorno = 0 (insert)  ou Retorno =1 (update)
                            GoTo Sair
                        End If
                    End With
                    ' The occupation uses the same company, number and month as the vacancy just
                    ' saved, and the current record's person.
                    With oOcpVag
                        .CodEmpresa = oQdrVag.CodEmpresa
                        .NroVaga = lNroVaga
                        .Competencia = CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
                        .CodPessoa = oQdrVag.CodPessoa
                        .DataOcupacao = lDtIniVig

                        .BuscaChave()
                        .Salva(1)
                        If .Retorno <> 0 Then 'Não Retorno = 0 (insert)  ou Retorno =1 (update)
                            GoTo Sair
                        End If
                    End With

                    liI = liI + 1
                    CR77Lib.oProgresso.CR_iTituloProcesso = "Processando ..."
                    CR77Lib.oProgresso.CR_SetProgresso("Geração do Quadro de Vagas Inicial...", liI * lPercent)
                    oQdrVag.LeProximoPessoal()
                End While


                ' Reached only when the loop ends normally; an early exit to Sair skips this audit
                ' entry.
                CR77Lib.oAudit.CR_Registra("Geração do Quadro de Vagas Inicial")

            End If
        End With

' Reached after success, refusal, an empty selection or an error, so it closes the progress window
' and restores the pointer in every case.
Sair:
        CR77Lib.oProgresso.CR_Termina()
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        ' Shows the error and logs a failure audit entry before the common cleanup.
        liItemBD = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Gera Quadro Inicial", 0)
        CR77Lib.oAudit.CR_Registra("Erro na Geração do Quadro de Vagas Inicial")
        Resume Sair
    End Sub

    Private Sub cmdSelTpPess_Click() Handles cmdSelTpPess.Click
        Dim i As Short
        For i = 0 To Me.lstTpPess.ListCount - 1
            lstTpPess.Selected(i) = True
        Next i
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Dim liItem As Short

        ' Only the "SAI" key is handled, and it closes the form.
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
        Exit Sub

TrataErro:
        liItem = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        Me.Top = 100
        Me.Left = 100
        Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Me.CRTBAR1.CR_SetBarra("0000000")

        ' A restriction of 0 lets the user choose all companies; otherwise only the user's own
        ' company can be used.
        If oSegMgr.CR_Restricao = 0 Then 'Pode ver outras empresas
            Me.opAbrang(0).Enabled = True
        Else 'Só pode ver sua empresa
            Me.opAbrang(0).Enabled = False
        End If

        Call sListaTpPess()

        With oQdrVag
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        With oOcpVag
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        lsUsrPrivInd = ""

        ' Counts open generation forms; Form_Unload decrements it.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1


    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored here so the counter decrement still runs.
        On Error Resume Next

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub
End Class 'formulario f77GeracaoQuadroVagas
