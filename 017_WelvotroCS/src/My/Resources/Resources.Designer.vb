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
                    resourceMan = New Global.System.Resources.ResourceManager("Welvotro.CS.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property addcalculatedfield_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addcalculatedfield_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addgroupfooter_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addgroupfooter_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addgroupheader_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addgroupheader_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property addparagraphtotableofcontents_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("addparagraphtotableofcontents_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Apply_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Apply_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bopermission_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bopermission_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bouser_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bouser_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property download_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property expandcollapse_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("expandcollapse_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property forcetesting_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("forcetesting_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gettingstarted_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gettingstarted_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pagenext_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagenext_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
