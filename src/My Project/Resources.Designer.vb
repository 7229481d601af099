Namespace My.Resources

    ''' <summary>
    ''' The toolbar images held in Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("QVSServicesInstaller.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property applications_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("applications_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
