' The project's own resources: the images of the e-mail and dial buttons (blank placeholders).
Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ClassLibrary1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property MAIL14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MAIL14"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PHONE14() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PHONE14"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PHONE16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PHONE16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
