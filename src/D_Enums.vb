Option Strict Off
Option Explicit On

' Enumerations of the staffing-plan and vacancy objects. The numbers are the values stored in the
' tables or tested by the callers.

''' <summary>Approval state of a vacancy (CES_QL_VAGA.Situacao).</summary>
Public Enum crEnumSituacaoVaga
    crVagaNaoAvaliada = 0
    crVagaAprovada = 1
    crVagaNaoAprovada = 2
End Enum

''' <summary>Occupation of a vacancy (CES_QL_VAGA.Ocupada).</summary>
Public Enum crEnumOcupacaoVaga
    crVagaLivre = 0
    crVagaOcupada = 1
End Enum

''' <summary>Which rubric group is summed: remuneration or charges.</summary>
Public Enum crEnumQLGrupo
    cr0Remuneracao = 0
    cr1Encargos = 1
End Enum

''' <summary>Which staffing set QL_LeProximo moves through.</summary>
Public Enum crEnumQLModoSet
    cr0Planejado = 0
    cr1Existente = 1
    cr2Rotatividade = 2
    cr3Controle = 3
End Enum

''' <summary>Salary distribution by base salary or by the whole remuneration.</summary>
Public Enum crEnumDSModoGeracao
    cr0Salarios = 0
    cr1Remuneracao = 1
End Enum

''' <summary>How the charges are informed (PARInformado): 2 = percentages composed per lotação.</summary>
Public Enum crEnumQLEncInf
    crEncInfPercLotacao = 2
End Enum

''' <summary>Aggregated charges as a fixed value (0) or as a percentage multiplier (1).</summary>
Public Enum crEnumQLTpVlrEncAgreg
    crPenAgregValor = 0
    crEncAgregPercentual = 1
End Enum

''' <summary>Which set o76Lotacao.LeProximo moves through.</summary>
Public Enum crEnumLotSelectSet
    cr2Organograma = 2
End Enum
