Namespace My.Resources

    ''' <summary>
    ''' Reads the project's resources (My Project\Resources.resx) by name.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Ralnoro.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property SemelleCharge() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SemelleCharge"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
