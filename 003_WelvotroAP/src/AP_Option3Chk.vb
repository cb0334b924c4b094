' Bundles a titled group (grb), a radio group (opt) and a check control (chk) into one user
' control, exposing their captions, tags and state as flat properties. The selection is read from
' opt's EditValue as a Byte and written to both opt and grb so they stay in step. Change
' notifications from either grb or opt are re-raised as this control's own ValueChanged with the
' control as sender. The option properties use fixed item indexes 0 to 2, so the radio group must
' hold at least three items.
Imports Welvotro.Libs

Public Class AP_Option3Chk
    ''' <summary>
    ''' Fixes the height at Load time, replacing whatever height the designer or parent set earlier.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Height = 54
    End Sub

    Public Property ItemsLayout As DevExpress.XtraEditors.RadioGroupItemsLayout
        Get
            Return opt.Properties.ItemsLayout
        End Get
        Set(value As DevExpress.XtraEditors.RadioGroupItemsLayout)
            opt.Properties.ItemsLayout = value
        End Set
    End Property
    ''' <summary>
    ''' Each caption comes as a pair: the first text maps to Text and the second to Text2, a pattern
    ''' repeated for every option and the check control.
    ''' </summary>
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
    ''' <summary>
    ''' An option's second text lives in the item's Tag; JS_IsNull gets an empty-string fallback, so
    ''' reading an untagged item still goes through that fallback path.
    ''' </summary>
    Public Property Text2Opt1() As String
        Get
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

    Public Property Text1Chk() As String
        Get
            Return chk.Text()
        End Get
        Set(value As String)
            chk.Text = value
        End Set
    End Property
    Public Property Text2Chk() As String
        Get
            Return chk.Text2
        End Get
        Set(value As String)
            chk.Text2 = value
        End Set
    End Property
    Public Property TooltipChk() As String
        Get
            Return chk.ToolTip
        End Get
        Set(value As String)
            chk.ToolTip = value
        End Set
    End Property

    ''' <summary>
    ''' CByte turns a Nothing EditValue into 0, raises OverflowException above 255 and
    ''' InvalidCastException for a non-numeric object.
    ''' </summary>
    Public Property Value() As Byte
        Get
            Return CByte(opt.EditValue)
        End Get
        Set(value As Byte)
            opt.EditValue = value
            ' Writing grb too keeps its displayed value matched to the radio selection.
            grb.Value = value
        End Set
    End Property
    Public Property IsChecked() As Boolean
        Get
            Return chk.Checked
        End Get
        Set(value As Boolean)
            chk.Checked = value
        End Set
    End Property

    Public Property EnabledChk As Boolean
        Get
            Return chk.Enabled
        End Get
        Set(value As Boolean)
            chk.Enabled = value
        End Set
    End Property


    Public Delegate Sub OnValueChanged(sender As Object, e As EventArgs)
    Public Event ValueChanged As OnValueChanged
    ''' <summary>
    ''' Both inner change events are forwarded, so one assignment to Value can reach subscribers
    ''' more than once.
    ''' </summary>
    Private Sub grb_ValueChanged(sender As Object, e As EventArgs) Handles grb.ValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub
    Private Sub opt_EditValueChanged(sender As Object, e As EventArgs) Handles opt.EditValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub
End Class
