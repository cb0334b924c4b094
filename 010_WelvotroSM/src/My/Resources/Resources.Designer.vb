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
                    resourceMan = New Global.System.Resources.ResourceManager("Welvotro.SM.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property barcode2_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("barcode2_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chart_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property createfromselection_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("createfromselection_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property download_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property editcomment_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editcomment_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property left_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("left_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property line_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("line_16x16", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property pagenext_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pagenext_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pie_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pie_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prev_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("prev_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printviapdf_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printviapdf_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property publicfix_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("publicfix_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property right_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("right_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property salesreport_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("salesreport_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up2_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up2_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property upload_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("upload_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property viewsetting_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("viewsetting_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property weightedpies_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("weightedpies_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
