Namespace My.Resources

    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Lumia_Splash.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property information__16x16_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("information__16x16_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property warning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("warning"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
