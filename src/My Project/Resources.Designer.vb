Namespace My.Resources

    ''' <summary>
    ''' The images and icon of My Project/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MzGameAccelerator.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Cache() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Cache"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Cache_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cache_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Protect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Protect"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_Error"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Spell_Checking() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Spell_Checking"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Control_Panel_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Control_Panel_2"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
