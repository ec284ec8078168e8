Option Strict Off
Option Explicit On

''' <summary>
''' Rounding options of the turnover screen: I_ModoArredonda is the mode (0..6, as in
''' D_DES.C_fArredonda) and I_IntervArredondam the interval of mode 5.
''' </summary>
Module D_Arredonda
    Public I_ModoArredonda As Short
    Public I_IntervArredondam As Short

    ''' <summary>Rounds pValor by pModo; the work is done by D_DES.C_fArredonda.</summary>
    Public Function D_fArredonda(ByVal pValor As Double, ByVal pModo As Object, ByVal pInterv As Short) As Double
        D_fArredonda = D_DES.C_fArredonda(pValor, pModo, pInterv)
    End Function
End Module
