Option Strict On
Option Explicit On

Namespace My.Resources

    ' The part's images, each a blank placeholder in Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Welvotro.AP.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property accounting_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("accounting_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Apply_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Apply_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property convert_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("convert_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property copy_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Del() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Del", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property deletelist2_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("deletelist2_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property download_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editrangepermission_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editrangepermission_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property export_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("export_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Home() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Home", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property left_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("left_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagenext_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagenext_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("send_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usergroup_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("usergroup_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
