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
                    resourceMan = New Global.System.Resources.ResourceManager("Welvotro.SS.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property addcalculatedfield_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addcalculatedfield_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property apply_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("apply_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property boemployee_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("boemployee_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property boorder_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("boorder_32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property boorderitem_32x32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("boorderitem_32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clearall_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clearall_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Home() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Home", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mailmerge_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("mailmerge_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pause_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pause_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property print_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("print_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property renamedatasource_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("renamedatasource_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property today_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("today_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up2_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up2_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property viewsetting_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("viewsetting_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
