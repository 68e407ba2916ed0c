Namespace My.Resources

    ''' <summary>
    ''' The images of My\Resources.resx. The art is missing here: each one is a blank placeholder
    ''' image in the Resources folder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MouseClickTimer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property logo_galmeza_kleur() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo_galmeza_kleur"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TouchPadBlack() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TouchPadBlack"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plus() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plus"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minus() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minus"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
