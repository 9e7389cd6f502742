Namespace My.Resources

    ''' <summary>
    ''' The add-in's own resources (Resources.resx): images the designers read through My.Resources.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Belnotor.Applications.PMplus.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property KoordinatenPosLeer150() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KoordinatenPosLeer150"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
