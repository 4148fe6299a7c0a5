Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the images in Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Decking_Design.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Type1trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type1trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type2trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type2trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type3trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type3trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type4trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type4trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type5trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type5trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type6trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type6trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type7trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type7trim"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Type8trim() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Type8trim"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
