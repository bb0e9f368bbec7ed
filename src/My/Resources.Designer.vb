Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the images in My\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("My.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Disco() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Disco"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MessageQueuing() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MessageQueuing"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
