' Stand-in for DevExpress LookAndFeel and Skins: skin names and styles are kept as plain settings; nothing is painted.
Imports System.Drawing

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum
    Public Enum SkinStyle
        [Default] = 0
    End Enum

    Partial Public Class UserLookAndFeel
        Private Shared ReadOnly _default As New UserLookAndFeel(Nothing)
        Public ReadOnly Property Owner As Object
        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property SkinMaskColor As Color
        Public Property SkinMaskColor2 As Color
        Public Property CompactUIMode As Integer
        Public Property TouchScaleFactor As Single = 1
        Public Property TouchUIMode As Integer
        Public Event StyleChanged As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(owner As Object)
            Me.Owner = owner
        End Sub
        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return _default
            End Get
        End Property
        Public ReadOnly Property ActiveLookAndFeel As UserLookAndFeel
            Get
                Return If(UseDefaultLookAndFeel AndAlso Me IsNot _default, _default, Me)
            End Get
        End Property
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return ActiveLookAndFeel.SkinName
            End Get
        End Property
        Public ReadOnly Property ActiveStyle As LookAndFeelStyle
            Get
                Return ActiveLookAndFeel.Style
            End Get
        End Property
        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName : Style = LookAndFeelStyle.Skin
            RaiseEvent StyleChanged(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' The palette name is ignored here; in DevExpress this overload also applies the named
        ''' colour palette to the skin.
        ''' </summary>
        Public Sub SetSkinStyle(skinName As String, paletteName As String)
            SetSkinStyle(skinName)
        End Sub
        Public Sub SetDefaultStyle()
            UseDefaultLookAndFeel = True
        End Sub
        Public Sub SetFlatStyle()
            Style = LookAndFeelStyle.Flat
        End Sub
        Public Sub SetUltraFlatStyle()
            Style = LookAndFeelStyle.UltraFlat
        End Sub
        Public Sub SetStyle3D()
            Style = LookAndFeelStyle.Style3D
        End Sub
        Public Sub Assign(source As UserLookAndFeel)
            If source Is Nothing Then Return
            SkinName = source.SkinName : Style = source.Style : UseDefaultLookAndFeel = source.UseDefaultLookAndFeel
        End Sub
        Public Function GetMaskColor() As Color
            Return SkinMaskColor
        End Function
    End Class

    Partial Public Class DefaultLookAndFeel
        Inherits System.ComponentModel.Component
        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager
        ''' <summary>
        ''' These form-skin switches do nothing in this stub, whereas DevExpress uses them to turn
        ''' skinned title bars and borders on or off for its forms.
        ''' </summary>
        Public Shared Sub EnableFormSkins()
        End Sub
        Public Shared Sub EnableMdiFormSkins()
        End Sub
        Public Shared Sub DisableFormSkins()
        End Sub
        Public Shared Property AllowFormSkins As Boolean
        ''' <summary>
        ''' No skins are loaded from the assembly here, unlike DevExpress.
        ''' </summary>
        Public Sub RegisterAssembly(asm As Reflection.Assembly)
        End Sub
    End Class
End Namespace
