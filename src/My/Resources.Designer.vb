Namespace My.Resources

    '''<summary>
    '''  The project's own resources (src/My/Resources.resx), looked up by name.
    '''</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ElveLin.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property excel1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("excel1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
