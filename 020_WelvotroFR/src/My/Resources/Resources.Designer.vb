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
                    resourceMan = New Global.System.Resources.ResourceManager("Welvotro.FR.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_48", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _63() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_63", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _Global() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_Global", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BIS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BIS", resourceCulture), System.Drawing.Bitmap)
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

        Friend ReadOnly Property editcontact_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("editcontact_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Excel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Right_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Right_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property team_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("team_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zalo() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Zalo", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

    End Module
End Namespace
