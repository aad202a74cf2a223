Namespace My.Resources

    'The project's resources, read from My Project\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property circular_arrow_up_web_button3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("circular_arrow_up_web_button3"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
