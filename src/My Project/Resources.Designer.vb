Namespace My.Resources

    ''' <summary>
    ''' The images the forms' designers read, from My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("eBREAKER_PCX_DAT.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property carbon_p5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("carbon_p5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chameleon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chameleon1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dattitle_breaker_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dattitle_breaker_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tuningmachine1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tuningmachine1"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
