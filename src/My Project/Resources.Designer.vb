Namespace My.Resources

    'The project's resources, as the resource designer would write them: only those the form uses.
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZENLENIX.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _1980X1010() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1980X1010"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
