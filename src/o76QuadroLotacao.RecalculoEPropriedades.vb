' Recalculates the planned staffing budget and exposes the class's parameters and results as
' properties. QLE_BuscaComposicaoEncargos adds up charge percentages and fixed values from three
' tables: by company and person type, by lotação, and by filial. QLP_BuscaUltimoPlanejado finds
' the latest planned competence up to a given one. QLP_RecalculaOrcamento walks the planned rows
' of a month range, rewrites Remuneracao and Encargos and rebuilds each row's charge breakdown
' from Tb_Encargo. Every query runs through CR77Lib.oSQL.CR_Traduz on the connection given to
' BDConexao, and errors are shown with CR_ExibeErros before control jumps to a label that closes
' the recordset.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class o76QuadroLotacao
  Inherits Object
  ' Objetivo: Responsavel pela manutencao das tabelas de Quadro de Lotacao

  '---------------------------------------------------------------------
  ' True TOTAL - Variaveis da Classe
  '---------------------------------------------------------------------

  'Chave

  'Outras colunas da tabela

  'Parametros

  'Contadores

  'Codigo Customazido

  '---------------------------------------------------------------------
  ' True TOTAL - Metodos da Classe
  '---------------------------------------------------------------------
  Public Function QLE_BuscaComposicaoEncargos(ByVal pCodEmpresa As String, ByVal pTpPessoa As String, ByVal pCodLotacao As String, ByVal pEmpLotac As String, ByVal PNroFilial As Short, ByRef pEncargoValor As Double) As Double
    ' Objetivo:   Buscar os encargos existentes no quadro de lotação - capítulo 2

    On Error GoTo Trata_Erro

    ' Each of the three queries aggregates PercEncargo and VlrEncargo1 into a single row, so only
    ' the first row of each result is read.
    Dim lSQL As String = "SELECT  SUM(PercEncargo) AS PENC, SUM(VlrEncargo1) AS VENC"
    Dim fdoRS As ADODB.Recordset

    ' Partial sums from the three sources stay 0 when a query yields no row.
    Dim vPerc1 As Double = 0
    Dim vPerc2 As Double = 0
    Dim vPerc3 As Double = 0

    Dim vVlr1 As Double = 0
    Dim vVlr2 As Double = 0
    Dim vVlr3 As Double = 0

    ' buscar nas estruturas normais

    QLE_BuscaComposicaoEncargos = 0

    ' The return value and pEncargoValor are built only from the three queries below, not from
    ' this call.
    pCarregaArrayEncargos(pCodEmpresa, pTpPessoa, pCodLotacao, PNroFilial)

    ' Buscar no quadro de LOTAÇÂO - QLP

    pEncargoValor = 0

    lSQL = lSQL & " FROM CES_QL_ENCARGOS"
    ' The first source holds generic charges for the company and person type, with no lotação or
    ' filial filter. String values go inside $[ ] and numbers after %, and CR_Traduz resolves
    ' these markers into the SQL read back from CR_SQLGerado.
    lSQL = lSQL & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
    lSQL = lSQL & " AND TipoPessoa =$[" & pTpPessoa & "]"

    With CR77Lib.oSQL
      ' When translation fails, the method returns 0 with pEncargoValor 0 and mRetorno 2, and it
      ' skips the remaining sources.
      If .CR_Traduz(lSQL) Then
        fdoRS = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLE_BuscaComposicaoEncargos", 0)
        mRetorno = 2
        GoTo Libera
      End If
    End With

    If Not fdoRS.EOF Then
      ' Prefixing "0" with & turns a NULL sum from no matching rows into "0", which converts to 0.
      ' A sum of 12.5 becomes "012.5" and still converts to 12.5.
      vPerc1 = 0 & fdoRS.Fields("PENC").Value
      vVlr1 = 0 & fdoRS.Fields("VENC").Value
    End If
    '=================================================
    ' segundo os específicos do quadro de lotação QLP
    '=================================================

    lSQL = "SELECT  SUM(PercEncargo) AS PENC, SUM(VlrEncargo1) AS VENC"
    lSQL = lSQL & " FROM CES_QL_LOTAC_ENCARGO"
    ' The second source is keyed by the lotação's own company, pEmpLotac, instead of pCodEmpresa.
    lSQL = lSQL & " WHERE CodEmpresa =$[" & pEmpLotac & "]"
    lSQL = lSQL & " AND CodLotacao =$[" & pCodLotacao & "]"

    With CR77Lib.oSQL
      If .CR_Traduz(lSQL) Then
        ' The previous recordset is closed before the variable is reused for the next query.
        D_FechaRecordset(fdoRS)
        fdoRS = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLE_BuscaComposicaoEncargos", 0)
        mRetorno = 2
        GoTo Libera
      End If
    End With

    If Not fdoRS.EOF Then
      vPerc2 = 0 & fdoRS.Fields("PENC").Value
      vVlr2 = 0 & fdoRS.Fields("VENC").Value
    End If
    '=================================================
    ' terceiro os espscificos do quadro de lotação QLP
    '=================================================

    lSQL = "SELECT  SUM(PercEncargo) AS PENC, SUM(VlrEncargo1) AS VENC"
    lSQL = lSQL & " FROM CES_QL_FILIAL_ENCARGO"
    ' The third source holds the company's charges for one filial, matched numerically on
    ' PNroFilial.
    lSQL = lSQL & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
    lSQL = lSQL & " AND NroFilial =%" & PNroFilial

    With CR77Lib.oSQL
      If .CR_Traduz(lSQL) Then
        D_FechaRecordset(fdoRS)
        fdoRS = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLE_BuscaComposicaoEncargos", 0)
        mRetorno = 2
        GoTo Libera
      End If
    End With

    If Not fdoRS.EOF Then
      vPerc3 = 0 & fdoRS.Fields("PENC").Value
      vVlr3 = 0 & fdoRS.Fields("VENC").Value
    End If

    ' Percentages and fixed values are summed separately across the sources. For example, 20 + 8 +
    ' 2 returns 30, while fixed values 10 + 0 + 5 leave 15 in pEncargoValor.
    QLE_BuscaComposicaoEncargos = vPerc1 + vPerc2 + vPerc3
    pEncargoValor = vVlr1 + vVlr2 + vVlr3

Libera:
    ' Every exit path, errors included, passes through here so the recordset is closed.
    D_FechaRecordset(fdoRS)
    fdoRS = Nothing

    Exit Function

' Like the other methods, a runtime error here shows a message and sets mRetorno. It also zeroes both outputs.
Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLE_BuscaComposicaoEncargos", 0)
    mRetorno = 2
    QLE_BuscaComposicaoEncargos = 0
    pEncargoValor = 0

    ' Resume clears the error state and continues at Libera, so cleanup still runs.
    Resume Libera

  End Function

  ''' <summary>
  ''' Returns the highest Competencia for mCodEmpresa that is not after pCompet. It returns 0 when
  ''' none exists, when the connection is missing or when an error occurs. With planned months
  ''' 202306 and 202312 and pCompet 202309, it returns 202306.
  ''' </summary>
  Public Function QLP_BuscaUltimoPlanejado(ByVal pCompet As Integer) As Integer
    On Error GoTo TrataErro
    Dim lSQL As String = ""
    Dim fdoRS As ADODB.Recordset

    QLP_BuscaUltimoPlanejado = 0

    ' Of the three methods here, this is the one that checks the connection before querying.
    If mCnx Is Nothing Then
      Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLP_BuscaUltimoPlanejado", 1)
      Exit Function
    End If

    lSQL = "SELECT Competencia "
    lSQL = lSQL & " FROM CES_QL_PLANEJADO"
    lSQL = lSQL & " WHERE Competencia <= %" & pCompet
    lSQL = lSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
    ' Descending order puts the nearest earlier competence first, so reading one row is enough.
    lSQL = lSQL & " ORDER BY Competencia DESC"

    With CR77Lib.oSQL
      If .CR_Traduz(lSQL) Then
        fdoRS = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLP_BuscaUltimoPlanejado", 0)
        mRetorno = 2
        GoTo Libera
      End If
    End With

    If Not fdoRS.EOF Then

      QLP_BuscaUltimoPlanejado = fdoRS.Fields("Competencia").Value

    End If

Libera:
    D_FechaRecordset(fdoRS)
    fdoRS = Nothing
    Exit Function

TrataErro:
    ' This handler leaves mRetorno as it was, and the result stays 0.
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_BuscaUltimoPlanejado", 0)
    Resume Libera
  End Function

  ''' <summary>
  ''' Recomputes every planned row of mCodEmpresa from mCompetencia through pNroMeses months.
  ''' mRetorno ends at 0 when the loop completes; translation errors, runtime errors and a cancel
  ''' from the Progresso handler set it to 2.
  ''' </summary>
  Public Sub QLP_RecalculaOrcamento(ByVal pNroMeses As Short)
    On Error GoTo TrataErro

    Dim lSQL As String = ""
    Dim fdoRS As ADODB.Recordset

    Dim vValor As Double
    Dim vPerc As Double

    ' mCompetencia is read as YYYYMM text, so 202311 gives month "11" and year "2023".
    Dim vMes As String = Right(mCompetencia, 2)
    Dim vAno As String = Left(mCompetencia, 4)

    Dim vNroMeses As Short

    Dim vAuxCargo As String = ""

    Dim vCompetIni As String = mCompetencia
    Dim vCompetFim As String = ""

    Dim vQTD As Short
    Dim vRem As Double
    Dim vEnc As Double

    Dim vCont As Integer

    Dim vCanc As Boolean

    Dim vTotal As Integer

    Dim vAuxTpPes As String = ""
    Dim vAuxLota As String = ""
    Dim vAuxFilial As Short
    Dim vEncVlr As Double

    Dim vIndEnc As Short
    Dim vEncDet As Double

    ' prepara as competencias

    If pNroMeses > 1 Then
      ' The range includes the start month, so its end lies pNroMeses - 1 months later. A value of
      ' 0 or 1 gives a single month.
      vNroMeses = pNroMeses - 1
      ' With Option Strict Off, the month text adds numerically. From 202311 with 3 months, 11 + 2
      ' = 13 > 12, so the year becomes 2024 and the month 13 - 12 = 1 is formatted as "01", giving
      ' 202401. Only one year of rollover is applied.
      If vMes + vNroMeses > 12 Then
        ' passou ao proximo ano
        vCompetFim = vAno + 1 & VB6Methods.Format6(vMes + vNroMeses - 12, "0#", 0, 0)
      Else
        vCompetFim = vAno & VB6Methods.Format6(vMes + vNroMeses, "0#", 0, 0)
      End If
    Else
      vCompetFim = vCompetIni
    End If

    ' buscar quantos serao atualizados

    lSQL = "SELECT Count(CodCargo) as C FROM CES_QL_PLANEJADO"
    ' This count uses the same range and company as the main query and sizes the progress steps.
    lSQL = lSQL & " WHERE Competencia >=%" & vCompetIni & " AND Competencia <=%" & vCompetFim
    lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"

    With CR77Lib.oSQL
      If .CR_Traduz(lSQL) Then
        fdoRS = mCnx.Execute(.CR_SQLGerado, , 0)
        ' A COUNT query returns a row even with no matches, so this EOF branch only ends the
        ' method with mRetorno 0.
        If Not fdoRS.EOF Then
          vTotal = fdoRS.Fields("c").Value
        Else
          mRetorno = 0
          GoTo Libera
        End If
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLP_RecalculaOrcamento", 0)
        mRetorno = 2
        GoTo Libera
      End If
    End With

    ' vPerc is the progress step per row: 40 rows give 2.5, so the tenth row reports 25. With a
    ' count of 0, vPerc stays 0.
    If vTotal = 0 Then
      vTotal = 100
    Else
      vPerc = 100 / vTotal
    End If

    lSQL = "SELECT * FROM CES_QL_PLANEJADO"
    lSQL = lSQL & " WHERE Competencia >=%" & vCompetIni & " AND Competencia <=%" & vCompetFim
    lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
    ' Ordering by CodCargo keeps each cargo's rows together, which the cargo-value cache in the
    ' loop depends on.
    lSQL = lSQL & " ORDER BY CodCargo, Competencia"

    With CR77Lib.oSQL
      If .CR_Traduz(lSQL) Then
        D_FechaRecordset(fdoRS)
        fdoRS = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLP_RecalculaOrcamento", 0)
        mRetorno = 2
        GoTo Libera
      End If
    End With

    ' These trackers start empty so the first row fetches its cargo value.
    vCont = 0
    vAuxCargo = ""

    vAuxTpPes = ""
    vAuxLota = ""
    vAuxFilial = 0

    While Not fdoRS.EOF
      ' QLP_BuscaValorCargo is called only when CodCargo differs from the previous row, and its
      ' value is reused for the following rows of the same cargo.
      If vAuxCargo <> fdoRS.Fields("CodCargo").Value Then
        ' buscar o valor do cargo
        vValor = QLP_BuscaValorCargo(fdoRS.Fields("CodCargo").Value)
        vAuxCargo = fdoRS.Fields("CodCargo").Value
      End If
      vQTD = fdoRS.Fields("Quantidade").Value
      ' Remuneration is quantity times cargo value, for example 3 × 2000 = 6000.
      vRem = vQTD * vValor

      ' When PARInformado is 2, the percentage and fixed charge come from
      ' fQLEBuscaComposicaoEncargos. They are refreshed whenever the person type, lotação or
      ' filial differs from the previous row. Otherwise the PARPercEncargos value is used and
      ' vEncVlr stays 0. The lookup overwrites mPercEncargos, so PARPercEncargos afterwards
      ' returns the last value found.
      If PARInformado = 2 Then
        If fdoRS.Fields("TipoPessoa").Value <> vAuxTpPes Or fdoRS.Fields("CodLotacao").Value <> vAuxLota Or fdoRS.Fields("NroFilial").Value <> vAuxFilial Then
          mPercEncargos = fQLEBuscaComposicaoEncargos(mCodEmpresa, fdoRS.Fields("TipoPessoa").Value, fdoRS.Fields("CodLotacao").Value, fdoRS.Fields("NroFilial").Value, vEncVlr)
          vAuxTpPes = fdoRS.Fields("TipoPessoa").Value
          vAuxLota = fdoRS.Fields("CodLotacao").Value
          vAuxFilial = fdoRS.Fields("NroFilial").Value

        End If

      End If
      ' Charges combine a percentage of the remuneration with a fixed value per person, for
      ' example 6000 × 0.3 + 50 × 3 = 1950.
      vEnc = vRem * mPercEncargos
      vEnc = vEnc + (vEncVlr * vQTD)

      ' Atualiza a remuneração e Encargos

      lSQL = "UPDATE CES_QL_PLANEJADO"
      lSQL = lSQL & " SET Remuneracao = #" & vRem & " , Encargos = #" & vEnc
      lSQL = lSQL & " WHERE Competencia = %" & fdoRS.Fields("Competencia").Value
      lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
      lSQL = lSQL & " AND NroFilial = %" & fdoRS.Fields("NroFilial").Value
      lSQL = lSQL & " AND CodEmpresaLotacao =$[" & fdoRS.Fields("CodEmpresaLotacao").Value & "]"
      lSQL = lSQL & " AND CodLotacao =$[" & fdoRS.Fields("CodLotacao").Value & "]"
      lSQL = lSQL & " AND TipoPessoa =$[" & fdoRS.Fields("TipoPessoa").Value & "]"
      lSQL = lSQL & " AND CodEmpresaCargo =$[" & fdoRS.Fields("CodEmpresacargo").Value & "]"
      lSQL = lSQL & " AND CodCargo =$[" & fdoRS.Fields("CodCargo").Value & "]"

      With CR77Lib.oSQL
        If .CR_Traduz(lSQL) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLP_RecalculaOrcamento", 0)
          mRetorno = 2
          GoTo Libera
        End If
      End With

      ' atualiza a quebra de encargos
      lSQL = "DELETE FROM CES_QL_PLANEJADO_DET_ENC"
      lSQL = lSQL & " WHERE Competencia = %" & fdoRS.Fields("Competencia").Value
      lSQL = lSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
      lSQL = lSQL & " AND NroFilial = %" & fdoRS.Fields("NroFilial").Value
      lSQL = lSQL & " AND CodEmpresaLotacao =$[" & fdoRS.Fields("CodEmpresaLotacao").Value & "]"
      lSQL = lSQL & " AND CodLotacao =$[" & fdoRS.Fields("CodLotacao").Value & "]"
      lSQL = lSQL & " AND TipoPessoa =$[" & fdoRS.Fields("TipoPessoa").Value & "]"
      lSQL = lSQL & " AND CodEmpresaCargo =$[" & fdoRS.Fields("CodEmpresacargo").Value & "]"
      lSQL = lSQL & " AND CodCargo =$[" & fdoRS.Fields("CodCargo").Value & "]"

      With CR77Lib.oSQL
        If .CR_Traduz(lSQL) Then
          mCnx.Execute(.CR_SQLGerado)
        Else
          Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCr & vbLf & .CR_SQLGerado, 16, "Método: QLP_RecalculaOrcamento", 0)
          mRetorno = 2
          GoTo Libera
        End If
      End With

      ' Entries start at index 1. A Tb_Encargo whose upper bound is 0, as BDClasse leaves it,
      ' writes no breakdown even though the old rows were already deleted.
      If VB6ArrayMethods.UBound6(Tb_Encargo, 1) > 0 Then
        For vIndEnc = 1 To VB6ArrayMethods.UBound6(Tb_Encargo, 1)
          vEncDet = 0
          ' Each entry's share follows the same rule as the total, for example 6000 × 0.2 + 10 × 3
          ' = 1230. It is passed as text formatted ##0.00 together with its CodEncargo.
          If Tb_Encargo(vIndEnc).PercEnc <> 0 Then
            vEncDet = vRem * Tb_Encargo(vIndEnc).PercEnc
          End If
          If Tb_Encargo(vIndEnc).VlrEnc <> 0 Then
            vEncDet = vEncDet + (Tb_Encargo(vIndEnc).VlrEnc * vQTD)
          End If
          Call pGravaEncargosDet(1, True, VB6SpecialMethods.ByVal6(fdoRS.Fields("Competencia").Value), mCodEmpresa,
                                 VB6SpecialMethods.ByVal6(fdoRS.Fields("NroFilial").Value), VB6SpecialMethods.ByVal6(fdoRS.Fields("CodEmpresaLotacao").Value),
                                 VB6SpecialMethods.ByVal6(fdoRS.Fields("CodLotacao").Value), VB6SpecialMethods.ByVal6(fdoRS.Fields("TipoPessoa").Value),
                                 VB6SpecialMethods.ByVal6(fdoRS.Fields("CodEmpresacargo").Value), VB6SpecialMethods.ByVal6(fdoRS.Fields("CodCargo").Value),
                                 VB6Methods.Format6(vEncDet, "##0.00", 0, 0), Tb_Encargo(vIndEnc).CodEncargo)
        Next
      End If
      vCont = vCont + 1

      ' The progress value is converted to Short. A handler that sets vCanc stops the loop and
      ' leaves mRetorno at 2.
      RaiseEvent Progresso(CShort(vPerc * vCont), vCanc)
      If vCanc Then
        mRetorno = 2
        GoTo Libera
      End If

      fdoRS.MoveNext()

      ' DoEvents6 lets pending events be processed between rows.
      VB6Methods.DoEvents6()
    End While

    mRetorno = 0

Libera:
    D_FechaRecordset(fdoRS)
    fdoRS = Nothing
    Exit Sub

TrataErro:
    ' Runtime errors end here with mRetorno 2, including a failing UPDATE or DELETE raised by
    ' Execute.
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_RecalculaOrcamento", 0)
    mRetorno = 2
    Resume Libera
    Resume
  End Sub

  '---------------------------------------------------------------------
  ' True TOTAL - Propriedades da Classe
  '---------------------------------------------------------------------
  ' Funcao: Seleciona/Busca uma propriedade
  Public Property TipoPessoa() As String
    Get
      TipoPessoa = mTipoPessoa
    End Get
    Set(ByVal vNewValue As String)
      mTipoPessoa = vNewValue
    End Set
  End Property

  Public Property CodEmpresacargo() As String
    Get
      Return mCodEmpresaCargo
    End Get
    Set(ByVal Value As String)
      mCodEmpresaCargo = Value
    End Set
  End Property

  Public WriteOnly Property CodCustom() As String
    Set(ByVal Value As String)
      mCodCustom = Value
    End Set
  End Property

  Public WriteOnly Property EmpLotac() As String
    Set(ByVal Value As String)
      mEmpLotac = Value
    End Set
  End Property

  Public Property CodCargo() As String
    Get
      Return mCodCargo
    End Get
    Set(ByVal Value As String)
      mCodCargo = Value
    End Set
  End Property

  ''' <summary>
  ''' QLP_RecalculaOrcamento reads this value as the YYYYMM starting month.
  ''' </summary>
  Public Property Competencia() As Integer
    Get
      Return mCompetencia
    End Get
    Set(ByVal Value As Integer)
      mCompetencia = Value
    End Set
  End Property

  Public Property Quantidade() As Short
    Get
      Return mQuantidade
    End Get
    Set(ByVal Value As Short)
      mQuantidade = Value
    End Set
  End Property

  Public Property Remuneracao() As Double
    Get
      Return mRemuneracao
    End Get
    Set(ByVal Value As Double)
      mRemuneracao = Value
    End Set
  End Property

  Public Property Encargos() As Double
    Get
      Return mEncargos
    End Get
    Set(ByVal Value As Double)
      mEncargos = Value
    End Set
  End Property

  ReadOnly Property QLPQuantidade() As Short
    Get
      Return mQLPQuantidade
    End Get
  End Property

  ReadOnly Property QLPRemuneracao() As Double
    Get
      Return mQLPRemuneracao
    End Get
  End Property

  ReadOnly Property QLPEncargos() As Double
    Get
      Return mQLPEncargos
    End Get
  End Property

  ReadOnly Property QLPResponsavel() As String
    Get
      Return mQLPResponsavel
    End Get
  End Property

  ''' <summary>
  ''' A value of 2 makes QLP_RecalculaOrcamento look up charges per person type, lotação and filial
  ''' instead of using PARPercEncargos.
  ''' </summary>
  Public Property PARInformado() As Short
    Get
      Return mInformado
    End Get
    Set(ByVal Value As Short)
      mInformado = Value
    End Set
  End Property

  ''' <summary>
  ''' This property backs the same field that QLP_RecalculaOrcamento overwrites when PARInformado is
  ''' 2.
  ''' </summary>
  Public Property PARPercEncargos() As Double
    Get
      Return mPercEncargos
    End Get
    Set(ByVal Value As Double)
      mPercEncargos = Value
    End Set
  End Property

  Public Property PARValorMedio() As Short
    Get
      Return mValorMedio
    End Get
    Set(ByVal Value As Short)
      mValorMedio = Value
    End Set
  End Property

  Public Property PARQHAjuste() As Double
    Get
      Return mQHAjuste
    End Get
    Set(ByVal Value As Double)
      mQHAjuste = Value
    End Set
  End Property

  Public WriteOnly Property PARRemunBaseSalario() As Boolean
    Set(ByVal Value As Boolean)
      mRemunBaseSalario = Value
    End Set
  End Property

  Public WriteOnly Property PAREncBasePadrao() As Boolean
    Set(ByVal Value As Boolean)
      mEncBasePadrao = Value
    End Set
  End Property

  Public WriteOnly Property PARCodGrupoRem() As Short
    Set(ByVal Value As Short)
      mCodGrupoRem = Value
    End Set
  End Property

  Public WriteOnly Property PARCodSubGrupoRem() As Short
    Set(ByVal Value As Short)
      mCodSubGrupoRem = Value
    End Set
  End Property

  Public WriteOnly Property PARCodGrupoEnc() As Short
    Set(ByVal Value As Short)
      mCodGrupoEnc = Value
    End Set
  End Property

  Public WriteOnly Property PARCodSubGrupoEnc() As Short
    Set(ByVal Value As Short)
      mCodSubGrupoEnc = Value
    End Set
  End Property

  Property PARMesesAvante() As Short
    Get
      Return mMesesAvante
    End Get
    Set(ByVal Value As Short)
      mMesesAvante = Value
    End Set
  End Property

  Public WriteOnly Property PAREncAgregados() As Double
    Set(ByVal Value As Double)
      mEncAgregados = Value
    End Set
  End Property

  Public WriteOnly Property PAREncAgregadosTipo() As Short
    Set(ByVal Value As Short)
      mEncAgregTipo = Value
    End Set
  End Property

  Public WriteOnly Property PARCodFolha() As String
    Set(ByVal Value As String)
      mCodFolha = Value
    End Set
  End Property

  Public WriteOnly Property PARDataInicioVigencia() As String
    Set(ByVal Value As String)
      mDataInicioVigencia = Value
    End Set
  End Property

  Public WriteOnly Property PARDataFimVigencia() As String
    Set(ByVal Value As String)
      mDataFimVigencia = Value
    End Set
  End Property

  Public WriteOnly Property Consolidado() As Boolean
    Set(ByVal Value As Boolean)
      mConsolidado = Value
    End Set
  End Property

  Public ReadOnly Property NomeFilial() As String
    Get
      Return mNomeFilial
    End Get
  End Property

  Public ReadOnly Property NomeLotacao() As String
    Get
      Return mNomeLotacao
    End Get
  End Property

  Public ReadOnly Property NomeCargo() As String
    Get
      Return mNomeCargo
    End Get
  End Property

  Public ReadOnly Property NomeTipoPessoa() As String
    Get
      Return mNomeTipoPessoa
    End Get
  End Property

  Public ReadOnly Property Admissoes() As Short
    Get
      Return mAdmissoes
    End Get
  End Property

  Public ReadOnly Property Desligamentos() As Short
    Get
      Return mDesligamentos
    End Get
  End Property

  Public ReadOnly Property Afastamentos() As Short
    Get
      Return mAfastamentos
    End Get
  End Property

  '---------------------------------------------------------------------
  ' Funcao: Seleciona/Busca uma conexão para o objeto
  Public Property BDConexao() As ADODB.Connection
    Get
      Return mCnx
    End Get
    Set(ByVal vNewValue As ADODB.Connection)
      ' Setting the connection also sets mTotalSet to True, which TotalSet can change afterwards.
      mCnx = vNewValue
      mTotalSet = True
    End Set
  End Property

  ''' <summary>
  ''' Holds 0 after a completed recalculation and 2 after a failure or a cancellation.
  ''' </summary>
  Public ReadOnly Property Retorno() As Short
    Get
      Return mRetorno
    End Get
  End Property

  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal vNewValue As Boolean)
      mTotalSet = vNewValue
    End Set
  End Property

  '  -- Parâmetros de conexão - Tipo da Instância de acesso ao Banco de Dados --
  Public WriteOnly Property BDClasse() As Short
    Set(ByVal vNewValue As Short)
      mTipoBanco = vNewValue
      ' Changing the database type resets Tb_Encargo to a single slot at index 0, which the
      ' breakdown loop skips.
      ReDim Tb_Encargo(0)
    End Set
  End Property

  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal vNewValue As Short)
      mOrdemSet = vNewValue
    End Set
  End Property

End Class
