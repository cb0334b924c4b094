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
                    resourceMan = New Global.System.Resources.ResourceManager("Welvotro.MM.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property copy_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("copy_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editingmergecellsacross_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editingmergecellsacross_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property home_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("home_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Left_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Left_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property next_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("next_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Notes2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Notes2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property parameters2_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("parameters2_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prev_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("prev_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reverssort_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reverssort_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property richeditclearformatting_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("richeditclearformatting_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property showdetail_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("showdetail_16x16", resourceCulture), System.Drawing.Bitmap)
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
