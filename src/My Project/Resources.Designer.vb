Namespace My.Resources

    'The typed access to Resources.resx.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("D2XXUnit_NET.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property relay() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("relay"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
