' Stand-in for the maker's person-type selector CRTPes80.CRTPES: a combo over TIPO_PESSOA with a default type.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic

Namespace CRTPes80

    ''' <summary>Load modes; every one lists all person types here.</summary>
    Public Enum crEnumTPESModoCarga
        TPESListaCadastro = 0
        crCarTPES_SalNorm = 1
        tpesCarga_NaoCarrega_Lista_Tipos_Pessoas = 2
    End Enum

    ''' <summary>Person-type selector over TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao).</summary>
    Public Class CRTPES
        Inherits CRSelFilial80.CRSeletorBase

        Public Property CR_CodTpPessoaDefault As String = ""
        Public Property CR_ModoDeCarga As crEnumTPESModoCarga

        Protected Overrides ReadOnly Property TextoSelecao As String
            Get
                Return "<Selecione o tipo de pessoa>"
            End Get
        End Property

        Protected Overrides Function MesmoCodigo(a As String, b As String) As Boolean
            Return String.Equals(Trim(a), Trim(b), StringComparison.OrdinalIgnoreCase)
        End Function

        Protected Overrides Function LeLinhas() As List(Of String())
            Dim rs As ADODB.Recordset = CRPLst80.BancoControles.Consulta(CR_DBConexao,
                "SELECT tppCodTipoPessoa, tppDenominacao FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa")
            Dim linhas As New List(Of String())
            Do While Not rs.EOF
                linhas.Add(New String() {CRPLst80.BancoControles.Texto(rs.Fields("tppCodTipoPessoa").Value), CRPLst80.BancoControles.Texto(rs.Fields("tppDenominacao").Value)})
                rs.MoveNext()
            Loop
            rs.Close()
            Return linhas
        End Function

        ''' <summary>Loads the person types and selects the default one (Resposta(True)) when it is set.</summary>
        Public Sub CR_Carrega()
            If Not CarregaLista("CRTPES.CR_Carrega") Then Exit Sub
            If Trim(CR_CodTpPessoaDefault) <> "" Then SelecionaCodigo(CR_CodTpPessoaDefault, "CRTPES.CR_Carrega")
        End Sub

        Public Sub CR_ResetTipoPessoa()
            Limpa()
        End Sub

        Public Sub CR_SetTipoPessoa(ByVal Codigo As Object)
            SelecionaCodigo(CRPLst80.BancoControles.Texto(Codigo), "CRTPES.CR_SetTipoPessoa")
        End Sub

        ''' <summary>Code of the selected type; the designer sets it to "" (no selection).</summary>
        Public Property CR_CodTipoPessoa As String
            Get
                Return CodigoAtual
            End Get
            Set(value As String)
                If Trim("" & value) = "" Then
                    If CodigoAtual <> "" Then Limpa()
                Else
                    SelecionaCodigo(value, "CRTPES.CR_CodTipoPessoa")
                End If
            End Set
        End Property

        Public ReadOnly Property CR_Denominacao As String
            Get
                Return NomeAtual
            End Get
        End Property

    End Class

End Namespace
