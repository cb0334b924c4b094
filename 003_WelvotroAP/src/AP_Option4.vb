' Bundles a titled group (grb) and a four-item radio group (opt) into one user control, exposing
' the group's two captions and each item's description and tag as flat properties. The selection
' is read from opt's EditValue as a Byte and written to both opt and grb. Change notifications
' from either inner control are re-raised as this control's ValueChanged.
Imports Welvotro.Libs

Public Class AP_Option4
    ''' <summary>
    ''' Fixes the height at Load time, taller than a three-row layout to fit the fourth item.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Height = 76
    End Sub

    Public Property ItemsLayout As DevExpress.XtraEditors.RadioGroupItemsLayout
        Get
            Return opt.Properties.ItemsLayout
        End Get
        Set(value As DevExpress.XtraEditors.RadioGroupItemsLayout)
            opt.Properties.ItemsLayout = value
        End Set
    End Property
    Public Property Text1Title() As String
        Get
            Return grb.Text()
        End Get
        Set(value As String)
            grb.Text = value
        End Set
    End Property
    Public Property Text2Title() As String
        Get
            Return grb.Text2()
        End Get
        Set(value As String)
            grb.Text2 = value
        End Set
    End Property
    Public Property Text1Opt1() As String
        Get
            Return opt.Properties.Items(0).Description()
        End Get
        Set(value As String)
            opt.Properties.Items(0).Description = value
        End Set
    End Property
    Public Property Text2Opt1() As String
        Get
            ' The second text is kept in the item's Tag and read through JS_IsNull with an
            ' empty-string fallback.
            Return JS_IsNull(opt.Properties.Items(0).Tag, "")
        End Get
        Set(value As String)
            opt.Properties.Items(0).Tag = value
        End Set
    End Property
    Public Property Text1Opt2() As String
        Get
            Return opt.Properties.Items(1).Description()
        End Get
        Set(value As String)
            opt.Properties.Items(1).Description = value
        End Set
    End Property
    Public Property Text2Opt2() As String
        Get
            Return JS_IsNull(opt.Properties.Items(1).Tag, "")
        End Get
        Set(value As String)
            opt.Properties.Items(1).Tag = value
        End Set
    End Property
    Public Property Text1Opt3() As String
        Get
            Return opt.Properties.Items(2).Description()
        End Get
        Set(value As String)
            opt.Properties.Items(2).Description = value
        End Set
    End Property
    Public Property Text2Opt3() As String
        Get
            Return JS_IsNull(opt.Properties.Items(2).Tag, "")
        End Get
        Set(value As String)
            opt.Properties.Items(2).Tag = value
        End Set
    End Property
    ''' <summary>
    ''' Index 3 means the radio group must hold at least four items, or these accessors throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Property Text1Opt4() As String
        Get
            Return opt.Properties.Items(3).Description()
        End Get
        Set(value As String)
            opt.Properties.Items(3).Description = value
        End Set
    End Property
    Public Property Text2Opt4() As String
        Get
            Return JS_IsNull(opt.Properties.Items(3).Tag, "")
        End Get
        Set(value As String)
            opt.Properties.Items(3).Tag = value
        End Set
    End Property
    Public Property Value() As Byte
        Get
            ' CByte maps a Nothing EditValue to 0 and throws for values outside 0 to 255 or
            ' non-numeric objects.
            Return CByte(opt.EditValue)
        End Get
        Set(value As Byte)
            opt.EditValue = value
            ' grb receives the same value so both inner controls show one selection.
            grb.Value = value
        End Set
    End Property

    Public Delegate Sub OnValueChanged(sender As Object, e As EventArgs)
    Public Event ValueChanged As OnValueChanged
    ''' <summary>
    ''' Forwarding both grb and opt events means a single Value assignment can notify subscribers
    ''' twice.
    ''' </summary>
    Private Sub grb_ValueChanged(sender As Object, e As EventArgs) Handles grb.ValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub
    Private Sub opt_EditValueChanged(sender As Object, e As EventArgs) Handles opt.EditValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub
End Class
