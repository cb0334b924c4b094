''' <summary>
''' Wraps a three-choice radio group inside a captioned group, exposing per-option enabling,
''' captions in two languages and the selected value as one Byte. Each property reads or writes the
''' child controls directly, and an option's second-language caption is kept in its item Tag.
''' Setting Value writes the radio group first and then grb. ValueChanged is re-raised from the
''' change events of both children, so listeners get the same event whichever child reported the
''' change and cannot tell the two apart.
''' </summary>
Public Class AP_Option3

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Fixed height of 54 on every load, whatever size the designer or parent gave.
        Me.Height = 54
    End Sub
    Public Property ItemsLayout As DevExpress.XtraEditors.RadioGroupItemsLayout
        Get
            Return CType(Me.opt.Properties, DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup).ItemsLayout
        End Get
        Set(ByVal value As DevExpress.XtraEditors.RadioGroupItemsLayout)
            CType(Me.opt.Properties, DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup).ItemsLayout = value
        End Set
    End Property

    Public Property Enabled1 As Boolean
        Get
            ' Enabled1 to Enabled3 toggle single items by index 0 to 2, so the radio group must
            ' hold three items; the other options stay usable.
            Return Me.opt.Properties.Items(0).Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.opt.Properties.Items(0).Enabled = value
        End Set
    End Property

    Public Property Enabled2 As Boolean
        Get
            Return Me.opt.Properties.Items(1).Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.opt.Properties.Items(1).Enabled = value
        End Set
    End Property
    Public Property Enabled3 As Boolean
        Get
            Return Me.opt.Properties.Items(2).Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.opt.Properties.Items(2).Enabled = value
        End Set
    End Property
    Public Property Text1Title As String
        Get
            Return Me.grb.Text
        End Get
        Set(ByVal value As String)
            Me.grb.Text = value
        End Set
    End Property

    Public Property Text1Opt1 As String
        Get
            Return Me.opt.Properties.Items(0).Description
        End Get
        Set(ByVal value As String)
            Me.opt.Properties.Items(0).Description = value
        End Set
    End Property
    Public Property Text1Opt2 As String
        Get
            Return Me.opt.Properties.Items(1).Description
        End Get
        Set(ByVal value As String)
            Me.opt.Properties.Items(1).Description = value
        End Set
    End Property
    Public Property Text1Opt3 As String
        Get
            Return Me.opt.Properties.Items(2).Description
        End Get
        Set(ByVal value As String)
            Me.opt.Properties.Items(2).Description = value
        End Set
    End Property
    ''' <summary>The English texts (the item's Tag holds an option's).</summary>
    Public Property Text2Title As String
        Get
            Return grb.Text2
        End Get
        Set(value As String)
            grb.Text2 = value
        End Set
    End Property
    Public Property Text2Opt1 As String
        Get
            Return Welvotro.Libs.JS_IsNull(opt.Properties.Items(0).Tag, "")
        End Get
        Set(value As String)
            ' Writing stores the string in Tag, which the item keeps alongside its Description
            ' without displaying it.
            opt.Properties.Items(0).Tag = value
        End Set
    End Property
    Public Property Text2Opt2 As String
        Get
            Return Welvotro.Libs.JS_IsNull(opt.Properties.Items(1).Tag, "")
        End Get
        Set(value As String)
            opt.Properties.Items(1).Tag = value
        End Set
    End Property
    Public Property Text2Opt3 As String
        Get
            Return Welvotro.Libs.JS_IsNull(opt.Properties.Items(2).Tag, "")
        End Get
        Set(value As String)
            opt.Properties.Items(2).Tag = value
        End Set
    End Property

    Public Property Value As Byte
        Get
            ' The Object EditValue is converted to Byte on return; unlike the setter, nothing is
            ' read from grb.
            Return Me.opt.EditValue
        End Get
        Set(ByVal value As Byte)
            Me.opt.EditValue = value
            ' grb gets the same value after opt, so the two stay in step when set through this
            ' property, but not when the user picks an option.
            Me.grb.Value = value
        End Set
    End Property
    Public Event ValueChanged As OnValueChanged

    Private Sub grb_ValueChanged(sender As Object, e As EventArgs) Handles grb.ValueChanged
        ' Raised with this control as sender rather than grb, which hides which child changed.
        RaiseEvent ValueChanged(Me, New EventArgs)
    End Sub
    Private Sub opt_EditValueChanged(sender As Object, e As EventArgs) Handles opt.EditValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs)
    End Sub

    Public Delegate Sub OnValueChanged(sender As Object, e As EventArgs)
End Class
