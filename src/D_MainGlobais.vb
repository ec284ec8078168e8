Option Strict Off
Option Explicit On

Module D_MainGlobais
    ''' <summary>The command line, as D_Main.Main read it.</summary>
    Public gsCommand As String = ""
End Module
