Namespace VBLibrary
    Public Module VB6Methods
        Public Sub DoEvents6()
            System.Windows.Forms.Application.DoEvents()
        End Sub
    End Module
End Namespace
