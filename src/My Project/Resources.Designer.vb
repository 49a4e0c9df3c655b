Namespace My.Resources
    ' The project's resources, from Resources.resx.
    Friend Module Resources
        Private ReadOnly resourceMan As New Global.System.Resources.ResourceManager("Unroll.Resources", GetType(Resources).Assembly)

        ' The axis picture shown beside the help text: a blank placeholder.
        Friend ReadOnly Property axis() As Global.System.Drawing.Bitmap
            Get
                Return CType(resourceMan.GetObject("axis"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
