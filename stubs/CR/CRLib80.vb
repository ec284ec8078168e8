' Stand-in for the maker's helper library CRLib80: text of a masked box without literals, competência validation result.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CRLib80

    ''' <summary>Result of CR77Lib.oLib.CR_fValidaCompetencia.</summary>
    Public Enum crEnumValCompetencia As Integer
        crComOK = 0
        crComInvalida = 1
    End Enum

    Public Class CRBiblioteca

        ''' <summary>
        ''' The text of a masked box without the mask literals and prompts ("2024/03" gives "202403"),
        ''' "" when empty. Other boxes: their ClipText, or their Text.
        ''' </summary>
        Public Shared Function GetTextBoxValue(caixa As Object) As String
            If caixa Is Nothing Then Return ""
            Dim m As MaskedTextBox = TryCast(caixa, MaskedTextBox)
            If m IsNot Nothing Then
                If m.Mask = "" Then Return Trim(m.Text)
                Dim p As MaskedTextProvider = m.MaskedTextProvider
                If p IsNot Nothing Then Return Trim(p.ToString(False, False))
                Return Trim(m.Text)
            End If
            Try
                Return Trim(CStr(caixa.ClipText))
            Catch ex As MissingMemberException
                Return Trim(CStr(caixa.Text))
            End Try
        End Function

    End Class

End Namespace
