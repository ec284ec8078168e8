Namespace ADODB
Public Class Probe
End Class
End Namespace
