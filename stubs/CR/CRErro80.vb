' Stand-in for the maker's error library CRErro80: the style values that CR77Lib.oErr.CR_ExibeErros understands.
Option Strict Off
Option Explicit On

Namespace CRErro80

    ''' <summary>Icons of the error messages (MsgBoxStyle values).</summary>
    Public Enum CRIcone As Integer
        ICONE_ERRO = 16
    End Enum

    Public Module CRErro80Geral
        ''' <summary>Style flag: log the error (Trace) without a dialog. A bit no MsgBoxStyle uses.</summary>
        Public Const crLOGERRO As Integer = &H1000000
    End Module

End Namespace
