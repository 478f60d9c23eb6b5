Namespace My.Resources

    ''' <summary>
    ''' Reads the images of My/Resources.resx.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property Capture_logo() As System.Drawing.Bitmap
            Get
                Dim rm As New Global.System.Resources.ResourceManager("SuperDisplayCapture_Pro.Resources", GetType(Resources).Assembly)
                Return CType(rm.GetObject("Capture_logo"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
