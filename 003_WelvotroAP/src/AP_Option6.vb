' Wraps a DevExpress radio group (opt) inside grb and exposes its six options as flat string
' properties, plus grb's two titles and opt's layout. Each option has a visible caption, held in
' its Description, and a second text, held in its Tag. The selected value is written to both opt
' and grb so they stay in step. Change events from either control are re-raised as this control's
' own ValueChanged. Option properties address Items by fixed index 0 to 5, so they work only while
' the radio group holds at least six items.
Imports Welvotro.Libs

Public Class AP_Option6
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Forces a fixed height of 96 once loaded, overriding whatever size the designer or host
        ' gave it.
        Height = 96
    End Sub
    Property ItemsLayout() As DevExpress.XtraEditors.RadioGroupItemsLayout
        Set(ByVal Value As DevExpress.XtraEditors.RadioGroupItemsLayout)
            ' Passes straight through to the radio group's own layout setting; nothing is cached
            ' in this class.
            opt.Properties.ItemsLayout = Value
        End Set
        Get
            Return opt.Properties.ItemsLayout
        End Get
    End Property
    ''' <summary>
    ''' grb carries two titles, Text and Text2; Text1Title and Text2Title map to them in that order.
    ''' </summary>
    Property Text1Title() As String
        Set(ByVal Value As String)
            grb.Text = Value
        End Set
        Get
            Return grb.Text
        End Get
    End Property
    Property Text2Title() As String
        Set(ByVal Value As String)
            grb.Text2 = Value
        End Set
        Get
            Return grb.Text2
        End Get
    End Property
    Property Text1Opt1() As String
        Set(ByVal Value As String)
            ' Text1OptN maps to the Description of item N-1, the caption shown beside that radio
            ' button; for example Text1Opt3 reads and writes Items(2). An index past the end of
            ' Items throws.
            opt.Properties.Items(0).Description = Value
        End Set
        Get
            Return opt.Properties.Items(0).Description
        End Get
    End Property
    Property Text2Opt1() As String
        Set(ByVal Value As String)
            opt.Properties.Items(0).Tag = Value
        End Set
        Get
            ' Tag is an Object that may be unset, so the getter routes it through JS_IsNull with
            ' an empty-string fallback argument before returning it as a String.
            Return JS_IsNull(opt.Properties.Items(0).Tag, "")
        End Get
    End Property

    Property Text1Opt2() As String
        Set(ByVal Value As String)
            opt.Properties.Items(1).Description = Value
        End Set
        Get
            Return opt.Properties.Items(1).Description
        End Get
    End Property
    Property Text2Opt2() As String
        Set(ByVal Value As String)
            opt.Properties.Items(1).Tag = Value
        End Set
        Get
            Return JS_IsNull(opt.Properties.Items(1).Tag, "")
        End Get
    End Property
    Property Text1Opt3() As String
        Set(ByVal Value As String)
            opt.Properties.Items(2).Description = Value
        End Set
        Get
            Return opt.Properties.Items(2).Description
        End Get
    End Property
    Property Text2Opt3() As String
        Set(ByVal Value As String)
            opt.Properties.Items(2).Tag = Value
        End Set
        Get
            Return JS_IsNull(opt.Properties.Items(2).Tag, "")
        End Get
    End Property
    Property Text1Opt4() As String
        Set(ByVal Value As String)
            opt.Properties.Items(3).Description = Value
        End Set
        Get
            Return opt.Properties.Items(3).Description
        End Get
    End Property
    Property Text2Opt4() As String
        Set(ByVal Value As String)
            opt.Properties.Items(3).Tag = Value
        End Set
        Get
            Return JS_IsNull(opt.Properties.Items(3).Tag, "")
        End Get
    End Property
    Property Text1Opt5() As String
        Set(ByVal Value As String)
            opt.Properties.Items(4).Description = Value
        End Set
        Get
            Return opt.Properties.Items(4).Description
        End Get
    End Property
    Property Text2Opt5() As String
        Set(ByVal Value As String)
            opt.Properties.Items(4).Tag = Value
        End Set
        Get
            Return JS_IsNull(opt.Properties.Items(4).Tag, "")
        End Get
    End Property
    Property Text1Opt6() As String
        Set(ByVal Value As String)
            opt.Properties.Items(5).Description = Value
        End Set
        Get
            Return opt.Properties.Items(5).Description
        End Get
    End Property
    Property Text2Opt6() As String
        Set(ByVal Value As String)
            opt.Properties.Items(5).Tag = Value
        End Set
        Get
            Return JS_IsNull(opt.Properties.Items(5).Tag, "")
        End Get
    End Property
    Property Value() As Byte
        Set(ByVal Value As Byte)
            ' Writes the same byte to the radio group and to grb so both hold the same selection;
            ' the getter reads back only opt.EditValue, converted implicitly to Byte.
            opt.EditValue = Value : grb.Value = Value
        End Set
        Get
            Return opt.EditValue
        End Get
    End Property
    Public Delegate Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Subscribers receive Me as sender instead of the inner control, with a fresh EventArgs each
    ''' time.
    ''' </summary>
    Public Event ValueChanged As OnValueChanged
    ''' <summary>
    ''' Changes from both inner controls are forwarded, so a single selection change can reach
    ''' subscribers once from grb and once from opt.
    ''' </summary>
    Private Sub grb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grb.ValueChanged
        RaiseEvent ValueChanged(Me, New System.EventArgs)
    End Sub
    Private Sub opt_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt.EditValueChanged
        RaiseEvent ValueChanged(Me, New System.EventArgs)
    End Sub
End Class
