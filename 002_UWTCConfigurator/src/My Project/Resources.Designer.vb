'------------------------------------------------------------------------------
' My.Resources: the wizard's step images, read from My Project/Resources.resx, which the build
' embeds as UWTC_Configurator.Resources.resources. The images are blank placeholders.
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("UWTC_Configurator.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property uwtc1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uwtc1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uwtc4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uwtc4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uwtc5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uwtc5"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
