Namespace My.Resources

    '''<summary>
    '''  The reminder's images and icons, read from CBreminder.Resources (My/Resources/Resources.resx).
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CBreminder.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Reminder() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Reminder"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property exclam50x133() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exclam50x133"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cbb75x64i() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cbb75x64i"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property snooze48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("snooze48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok16green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok16green"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
