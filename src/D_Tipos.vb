Option Strict Off
Option Explicit On

''' <summary>A system resource and the user's privilege string for it (D_DES.D_Rec).</summary>
Public Structure TD_Recurso
    Public CodRecurso As String
    Public Privilegio As String
End Structure

''' <summary>The user's privilege string of each screen, kept after the access check (D_DES.D_Priv).</summary>
Public Structure TD_Privilegio
    Public Competencias As String
    Public CargoDescr As String
    Public QLControle As String
    Public QLPlanejado As String
    Public QLExistente As String
    Public Rotatividade As String
    Public QuadroVagas As String
    Public GerQuadroVagas As String
End Structure

''' <summary>
''' One charge of the composition (D_DES.Tb_Encargo). Origem: 1 company/person type, 2 lotação,
''' 3 filial, 4 rubric grouping.
''' </summary>
Public Structure TD_Encargo
    Public Origem As Short
    Public CodEncargo As String
    Public PercEnc As Double
    Public VlrEnc As Double
End Structure
