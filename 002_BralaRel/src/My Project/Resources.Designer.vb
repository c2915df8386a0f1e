Namespace My.Resources

    '''<summary>
    '''  The tray program's images: the tray icons and the menu and pop-up pictures.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BralaRel.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Poke1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Poke1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _date() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_date", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _event() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_event", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _friend() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_friend", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property agt_family() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("agt_family", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_cancel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_ok1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_ok1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property desktop31() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("desktop31", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property document2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("document2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("down", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property download1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property download_48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download_48x48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exec() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exec", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property favicon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("favicon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property feed() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("feed", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fileshare() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fileshare", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property friend_guy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("friend_guy", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("group", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hidden() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hidden", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property inbox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("inbox", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property message() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("message", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property notifications() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("notifications", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property poke() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("poke", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property share_new_item() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("share_new_item", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("up", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property wall_post() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wall_post", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property x_to_hide_hover() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("x_to_hide_hover", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
