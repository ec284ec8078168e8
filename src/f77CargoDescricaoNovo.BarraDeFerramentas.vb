' Handles the tab, picklist and toolbar events of a form that edits a descricao record and its
' factor requirements. Selecting a tab sets iOperacao, and the SALVA and CANCELA branches read it:
' 0 works on the description fields, anything else works on the factor requirement in frEdicao.
' INCLUI and EDITA set liModoEdicao, which SALVA then passes to each Salva call. sGrupoFatores
' must be filled before EDITA or EXCLUI run. Any runtime error in the toolbar handler shows a
' message and falls through to Final, which restores the default pointer.
Imports VBLibrary
Imports VBLibrary.VBRUN.MousePointerConstants

Partial Friend Class f77CargoDescricaoNovo
    Inherits VB6Form


  ''' <summary>
  ''' Sends picklist errors to the shared handler, then resets the pointer so an hourglass set
  ''' before the picklist call does not stay on screen.
  ''' </summary>
  Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
    oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    Me.MousePointer = vbDefault
  End Sub

  ''' <summary>
  ''' Tab 0 sets iOperacao to 0 and tabs 1 and 2 set it to 1. Tab 3 leaves iOperacao as it was. In
  ''' mModoConsulta the toolbar is left alone on tabs 0–2, but tab 3 always resets it.
  ''' </summary>
  Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

    If SSTab1.Tab = 0 Then
      iOperacao = 0
      If Not mModoConsulta Then
        CRTBAR1.CR_SetBarra("0002201")

      End If

    ElseIf SSTab1.Tab = 1 Or SSTab1.Tab = 2 Then
      iOperacao = 1
      ' When the group is already known, it is copied into the edit field, its name is looked up,
      ' and picklist button 1 is disabled so the group cannot be changed there.
      If sGrupoFatores <> "" Then
        txCodGrupoFatores.Text = sGrupoFatores

        With D_DES.oFator
          .CR_CodGrupoFator = txCodGrupoFatores.Text
          lblGrupoFatores.Caption = .CR_GetNomeGrupo
        End With


        cmdPList.Item(1).Enabled = False
      End If

      sMontaGrid()
      If Not mModoConsulta Then
        CRTBAR1.CR_SetBarra("1022201")
      End If

    ElseIf SSTab1.Tab = 3 Then
      CRTBAR1.CR_SetBarra("0002201")
      ' lfLoadingL is True only while the units tab is being cleared and reloaded.
      lfLoadingL = True
      sLimpaTelaL
      sCarregaUnidades
      lfLoadingL = False

    End If

  End Sub

  ''' <summary>
  ''' Only SAI leaves without passing through Final. Every other branch ends at Final, or reaches it
  ''' through Erro, so the default pointer comes back.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

    On Error GoTo Erro
    Dim ok As Short

    Select Case Button.Key

    Case "SAI"
      VB6Methods.Unload6(Me)
      Exit Sub

    Case "INCLUI"
      ' After the privilege check, tabs are locked and liModoEdicao becomes 1. SALVA later hands
      ' that value to Salva.
      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, L_INCLUSAO, 0) Then Exit Sub
      SSTab1.Enabled = False
      frEdicao.Visible = True
      frEdicao.Caption = "Inclusão"
      frEdicao.ZOrder(0)
      cmdPList.Item(1).Enabled = True
      cmdBuscaFator.Enabled = True
      sLimpaTela()
      liModoEdicao = 1
      CRTBAR1.CR_SetBarra("202212")

    ' EDITA has no privilege check. It sets liModoEdicao to 0. MontaSet looks up the record by
    ' key. Retorno 0 fills the fields from oReqCargo. Retorno 1 fills them from the selected grid
    ' row and copies them back into oReqCargo.
    Case "EDITA"
      If sGrupoFatores = "" Then
        ok = oErr.CR_ExibeErros(695, "", 16, "Crítica", 1)
        Exit Sub
      End If

      frEdicao.Visible = True
      frEdicao.Caption = "Edição"
      frEdicao.ZOrder(0)
      SSTab1.Enabled = False
      cmdBuscaFator.Enabled = False
      liModoEdicao = 0
      With oReqCargo
        .CodEmpresa = P_EmpCargo
        .CodCargo = txCodigo.Text
        .CodGrupoFator = sGrupoFatores
        .CodFator = txFator.Text
        ' CShort raises an error when the grade text is not numeric, for example when it is empty.
        ' Control then jumps to Erro.
        .NroGrau = CShort(txNroGrau.Text)
        .TotalSet = False
        .TotalGrp = True
        .MontaSet()
        If .Retorno = 0 Then
          txFator.Text = .CodFator
          With D_DES.oFator
            .CR_CodGrupoFator = sGrupoFatores
            If .CR_GetFator(txFator.Text) Then txDescFator.Text = .CR_DenominacaoFator
          End With
          txNroGrau.Text = CStr(.NroGrau)
          txPeso.Text = CStr(.PesoFator)
          txPontosGrau.Text = CStr(.NroPontosGrau)
          If .Exigivel = 1 Then
            optExige.Item(0).Value = True
          Else
            optExige.Item(1).Value = True
          End If
          TxGapAceito.Text = CStr(.GapAceito)

        ElseIf .Retorno = 1 Then
          With GridEssenciais
            ' The grid columns are read in this order: 0 group code, 1 group name, 2 factor, 3
            ' factor description, 5 grade, 6 weight, 7 points, 8 S/N flag, and 4 accepted gap.
            txCodGrupoFatores.Text = .TextMatrix(.RowSel, 0)
            lblGrupoFatores.Caption = .TextMatrix(.RowSel, 1)
            txFator.Text = .TextMatrix(.RowSel, 2)
            txDescFator.Text = .TextMatrix(.RowSel, 3)
            txNroGrau.Text = .TextMatrix(.RowSel, 5)
            txPeso.Text = .TextMatrix(.RowSel, 6)
            txPontosGrau.Text = .TextMatrix(.RowSel, 7)
            ' The comparison ignores case, so "s" or "S" selects option 0 and any other text
            ' selects option 1.
            If UCase(.TextMatrix(.RowSel, 8)) = "S" Then
              optExige.Item(0).Value = True
            Else
              optExige.Item(1).Value = True
            End If
            TxGapAceito.Text = .TextMatrix(.RowSel, 4)
          End With

          With oReqCargo
            .CodEmpresa = P_EmpCargo
            .CodCargo = txCodigo.Text
            .CodGrupoFator = txCodGrupoFatores.Text
            .CodFator = txFator.Text
            .NroGrau = CShort(txNroGrau.Text)
            .PesoFator = CShort(txPeso.Text)
            .NroPontosGrau = CShort(txPontosGrau.Text)
            .Exigivel = If(optExige.Item(0).Value, 1, 0)
            .GapAceito = CShort(TxGapAceito.Text)
          End With
        End If
      End With
      CRTBAR1.CR_SetBarra("202212")

    Case "EXCLUI"
      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, L_EXCLUSAO, 0) Then Exit Sub
      If sGrupoFatores = "" Then
        ok = oErr.CR_ExibeErros(695, "", 16, "Crítica", 1)
        Exit Sub
      End If

      ' On tab 1, deletion is skipped without a message when the current GridEssenciais cell has a
      ' red background.
      Dim lsTAB As Boolean = (SSTab1.Tab = 1)
      Dim lsCOR As Color = GridEssenciais.CellBackColor

      If lsTAB And lsCOR.Equals(Color.Red) Then Exit Sub

      ' Only a No answer cancels. Any other result goes on to delete.
      If oErr.CR_ExibeErros(12, "", 292, "Confirmação", 1) = MsgBoxResult.No Then Exit Sub

      MousePointer = vbHourglass
      With oReqCargo
        .CodEmpresa = P_EmpCargo
        .CodCargo = txCodigo.Text
        .CodGrupoFator = sGrupoFatores
        .CodFator = txFator.Text
        .NroGrau = CShort(txNroGrau.Text)
        .Exclui()

        ' On success the deletion is audited, Salva is clicked in code, the grid is rebuilt and
        ' the oHabil record with the same factor code is deleted. The two CR_f77CtrGerEventoAlt
        ' calls run whatever Retorno is.
        If .Retorno = 0 Then
          oAudit.CR_Registra("Especificação do Cargo/Exclui/Cargo: " & txCodigo.Text)
          CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_Salva)
          sMontaGrid()
          With oHabil
            .CodEmpresa = P_EmpCargo
            .CodCargo = txCodigo.Text
            .CodHabilConhecimento = txFator.Text
            .Exclui()
          End With
        End If
        oModObj.CR_f77CtrGerEventoAlt("S-2240")
        oModObj.CR_f77CtrGerEventoAlt("S-2241")
      End With

    Case "SALVA"
      ' Saving checks the L_INCLUSAO privilege both when including and when editing.
      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, L_INCLUSAO, 0) Then Exit Sub

      If iOperacao = 0 Then
        If oModObj.GetTextBoxValue(txeData) <> "" Then
          If oLib.CR_fIsDate(txeData.FormattedText) = False Then
            ok = oErr.CR_Msg(22, 16, "Data da Descrição")
            txeData.SetFocus()
            Exit Sub
          End If
        End If

        If VB6Methods.Len6(txDescrSum.Text) = 0 Then
          ok = oErr.CR_Msg(152, 16, "Descrição Sumária")
          txDescrSum.SetFocus()
          Exit Sub
        End If

        MousePointer = vbHourglass
        With oCrgDesc
          .CodEmpresa = P_EmpCargo
          .CodCargo = txCodigo.Text
          If oModObj.GetTextBoxValue(txeData) = "" Then
            .DataDescricao = ""
          Else
            .DataDescricao = txeData.FormattedText
          End If
          ' The summary is stored in 250-character slices: characters 1–250, 251–500, and so on up
          ' to 1501–1750. For example, 600 characters fill the first two slices fully and put 100
          ' characters in DescrSumaria2. Mid returns an empty string for the remaining slices.
          .DescrSumaria = Strings.Left(txDescrSum.Text, 250)
          .DescrSumaria1 = Mid(txDescrSum.Text, 251, 250)
          .DescrSumaria2 = Mid(txDescrSum.Text, 501, 250)
          .DescrSumaria3 = Mid(txDescrSum.Text, 751, 250)
          .DescrSumaria4 = Mid(txDescrSum.Text, 1001, 250)
          .DescrSumaria5 = Mid(txDescrSum.Text, 1251, 250)
          .DescrSumaria6 = Mid(txDescrSum.Text, 1501, 250)

          .DescrRequis1 = Strings.Left(txDescrReq.Text, 250)
          .DescrRequis2 = Mid(txDescrReq.Text, 251, 250)
          .DescrRequis3 = Mid(txDescrReq.Text, 501, 250)
          ' DescrRequis4 has no length limit and takes everything from character 751 onward.
          .DescrRequis4 = Mid(txDescrReq.Text, 751)
          .DescrDetalhada = txDescrDet.Text
          .Pontuacao = Val(TxPontosEssen.Text)
          .GrupoFatores = sGrupoFatores
          .Papel = txPapel.Text
          ok = .BuscaChave()
          ' The mode is 1 after INCLUI and 0 after EDITA or CANCELA.
          .Salva(liModoEdicao)

          If .Retorno = 0 Then
            oAudit.CR_Registra("Descrição do Cargo/" & If((liModoEdicao = 1), "Inclui", "Edita") & "/Cargo: " & txCodigo.Text)
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_Salva)
            ' Tabs 1–3 are enabled only after the description saves with Retorno 0.
            SSTab1.TabEnabled(1) = True
            SSTab1.TabEnabled(2) = True
            SSTab1.TabEnabled(3) = True
          End If
          oModObj.CR_f77CtrGerEventoAlt("S-2240")
          oModObj.CR_f77CtrGerEventoAlt("S-2241")
        End With

      Else
        If VB6Methods.Len6(txFator.Text) = 0 Then
          ok = oErr.CR_Msg(13, 16, "Crítica: Fator")
          Exit Sub
        End If

        ' The grade must be non-blank and must not be the literal text "0".
        If Trim(txNroGrau.Text) = "" Or txNroGrau.Text = "0" Then
          ok = oErr.CR_Msg(692, 16, "Crítica: Grau")
          Exit Sub
        End If

        ' A non-numeric weight becomes 100 before the range check. "abc" therefore passes as 100,
        ' while "150" fails with message 697.
        If Not VB6Methods.IsNumeric6(txPeso.Text) Then
          txPeso.Text = CStr(100)
        End If

        If CDbl(Val(txPeso.Text)) < 1 Or CDbl(Val(txPeso.Text)) > 100 Then
          ok = oErr.CR_Msg(697, 16, "Crítica: Peso")
          txPeso.SetFocus()
          Exit Sub
        End If

        ' An empty TxPontosEssen resets both point boxes to 0 so the numeric check below passes.
        If TxPontosEssen.Text = "" Then
          TxPontosEssen.Text = CStr(0)
          TxPontosEsp.Text = CStr(0)
        End If

        If Not VB6Methods.IsNumeric6(TxPontosEssen.Text) Then
          ok = oErr.CR_Msg(168, 16, "Crítica: Peso")
          TxPontosEssen.SetFocus()
          Exit Sub
        End If

        With oReqCargo
          .CodEmpresa = P_EmpCargo
          .CodCargo = txCodigo.Text
          .CodGrupoFator = txCodGrupoFatores.Text
          .CodFator = txFator.Text
          .PesoFator = Val(txPeso.Text)
          .NroGrau = CShort(txNroGrau.Text)
          .NroPontosGrau = Val(txPontosGrau.Text)
          .Exigivel = If(optExige.Item(0).Value, 1, 0)
          .GapAceito = Val(TxGapAceito.Text)

          ok = .BuscaChave()
          ' When BuscaChave returns 0, the mode is forced to 1 no matter how editing began. For
          ' example, EDITA sets 0, but a 0 from BuscaChave makes Salva receive 1.
          If ok = 0 Then
            liModoEdicao = 1
          End If

          .Salva(liModoEdicao)
          ' A Retorno above 2 is shown as a message code. A Retorno of 1 or 2 gives neither a
          ' message nor a refresh.
          If .Retorno > 2 Then
            ok = oErr.CR_Msg(.Retorno, 16, "Salva")

          ElseIf .Retorno = 0 Then
            sMontaGrid()

            With oCrgDesc
              .CodEmpresa = P_EmpCargo
              .CodCargo = txCodigo.Text
              ' After a successful factor save, the value in TxPontosEssen is written to the
              ' description record for this cargo.
              .AlteraPontos(Val(TxPontosEssen.Text))

            End With

            ' Only in mode 1 is a linked oHabil record, with Origem 1, saved under the same factor
            ' code.
            If liModoEdicao = 1 Then
              With oHabil
                .CodEmpresa = P_EmpCargo
                .CodCargo = txCodigo.Text
                .CodHabilConhecimento = txFator.Text
                .Origem = 1
                ok = .BuscaChave()

                .Salva(1)
              End With
            End If

            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CR_Salva)
          End If
        End With
      End If

      ' This runs after either save branch when tab 4 is visible, including when Salva returned an
      ' error. Each non-blank txtTipoConhecimento entry from index 1 to Count is deleted and
      ' reinserted with TipoConhecimento set to its index. Blank entries leave any existing row
      ' untouched.
      If SSTab1.TabVisible(4) = True Then
        o77CES_CONHECIMENTO = New o77CES_CONHECIMENTO()
        With o77CES_CONHECIMENTO
          SetaConexao(.BDConexao)
          .BDClasse = HSIS.BDClasse
          .P_EmpCargo = P_EmpCargo
          .CodCargo = txCodigo.Text
          For i As Short = 1 To txtTipoConhecimento.Count
            If Trim(txtTipoConhecimento.Item(i).Text) <> "" Then
              .TipoConhecimento = i
              .Exclui()
              .TextoSequencia = txtTipoConhecimento.Item(i).Text
              .Inclui()
            End If
          Next
        End With
      End If

    Case "CANCELA"
      liModoEdicao = 0
      SSTab1.Enabled = True
      ' On tab 0, cancelling only resets the toolbar. The edit frame is hidden only on the factor
      ' tabs.
      If iOperacao = 0 Then
        CRTBAR1.CR_SetBarra("000221")
      Else
        frEdicao.Visible = False
        cmdPList.Item(1).Enabled = False
        CRTBAR1.CR_SetBarra("102221")
        Me.GridEssenciais.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.GridEspecificas.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
      End If

    Case "IMPRIME"
      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, L_VISUALIZACAO, 0) Then Exit Sub
      ' The cargo code reaches the print form through D_DES.D_crgCodCargo before the form is
      ' shown. Final then clears the hourglass.
      D_DES.D_crgCodCargo = txCodigo.Text
      Me.MousePointer = vbHourglass
      f77CargoDescricaoImprime.Show(0, Nothing)

    End Select

Final:
    Me.MousePointer = vbDefault
    Exit Sub

Erro:
    ' Resume Final clears the error state and goes back to Final, which restores the pointer.
    ok = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Final

  End Sub

End Class
