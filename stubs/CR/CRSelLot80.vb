' Stand-in for the maker's lotação selector CRSelLot80.CRLOT: a combo over LOTACAO of the company's lotação owner (EMPRESA_DESCRITOR.dcrCodEmpLotac, else the company).
Option Strict Off
Option Explicit On

Imports System.Collections.Generic

Namespace CRSelLot80

    Public Enum crEnumLOTOrdemSet
        crLOTCodigoAscendente = 0
        crLOTDenominacao = 1
    End Enum

    ''' <summary>Selection kinds; every one selects a single lotação here.</summary>
    Public Enum crEnumLOTTipoSelecao
        crLOTTipoUnica = 0
        crLOTTipoAnalitico2 = 2
    End Enum

    ''' <summary>Bare spellings used without qualification (the project imports CRSelLot80).</summary>
    Public Module CRSelLotConstantes
        Public Const crCodigo As crEnumLOTOrdemSet = crEnumLOTOrdemSet.crLOTCodigoAscendente
        Public Const crUnica As crEnumLOTTipoSelecao = crEnumLOTTipoSelecao.crLOTTipoUnica
    End Module

    ''' <summary>Lotação selector over LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado 0/NULL = enabled).</summary>
    Public Class CRLOT
        Inherits CRSelFilial80.CRSeletorBase

        Public Property CR_CodEmpresa As String = ""
        Public Property CR_CodigoEstruturado As Boolean
        Public Property CR_Formato As String = ""
        Public Property CR_OrdemExibicao As crEnumLOTOrdemSet
        Public Property CR_SelecaoTipo As crEnumLOTTipoSelecao
        Public Property CR_UsrNivel As Short

        Protected Overrides ReadOnly Property TextoSelecao As String
            Get
                Return "<Selecione a lotação>"
            End Get
        End Property

        Protected Overrides Function MesmoCodigo(a As String, b As String) As Boolean
            Return String.Equals(Trim(a), Trim(b), StringComparison.OrdinalIgnoreCase)
        End Function

        Protected Overrides Function LeLinhas() As List(Of String())
            Dim sql As String = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO" &
                " WHERE lotCodEmpresa=COALESCE((SELECT MAX(dcrCodEmpLotac) FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa=?), ?)" &
                " AND (lotHabilitado=0 OR lotHabilitado IS NULL)" &
                If(CR_OrdemExibicao = crEnumLOTOrdemSet.crLOTDenominacao, " ORDER BY lotDenominacao", " ORDER BY lotCodLotacao")
            Dim rs As ADODB.Recordset = CRPLst80.BancoControles.Consulta(CR_DBConexao, sql, CR_CodEmpresa, CR_CodEmpresa)
            Dim linhas As New List(Of String())
            Do While Not rs.EOF
                linhas.Add(New String() {CRPLst80.BancoControles.Texto(rs.Fields("lotCodLotacao").Value), CRPLst80.BancoControles.Texto(rs.Fields("lotDenominacao").Value)})
                rs.MoveNext()
            Loop
            rs.Close()
            Return linhas
        End Function

        ''' <summary>Prepares the selector and loads the lotações.</summary>
        Public Function CR_Inicializa() As Boolean
            Return CarregaLista("CRLOT.CR_Inicializa")
        End Function

        Public Sub CR_Carrega()
            CarregaLista("CRLOT.CR_Carrega")
        End Sub

        Public Sub CR_ResetLotacao()
            Limpa()
        End Sub

        Public Sub CR_SetLotacao(ByVal CodLotacao As Object)
            SelecionaCodigo(CRPLst80.BancoControles.Texto(CodLotacao), "CRLOT.CR_SetLotacao")
        End Sub

        Public ReadOnly Property CR_CodLotacao As String
            Get
                Return CodigoAtual
            End Get
        End Property

        Public ReadOnly Property CR_Denominacao As String
            Get
                Return NomeAtual
            End Get
        End Property

    End Class

End Namespace
