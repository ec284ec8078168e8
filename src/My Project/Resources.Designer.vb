' Stand-in for the project's lost resource module (My.Resources): reads the images of My Project\Resources.resx.
Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("AdmAvc.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property setaCima() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setaCima"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
