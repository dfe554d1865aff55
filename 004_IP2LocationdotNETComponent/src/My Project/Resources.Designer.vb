Namespace My.Resources

    'Reads the images of My Project\Resources.resx for the designer (blank placeholders).
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("IP2Location_dotNET_Component.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property banner_desktop_app() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("banner_desktop_app"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ip2location_app_logo_128() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ip2location_app_logo_128"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
