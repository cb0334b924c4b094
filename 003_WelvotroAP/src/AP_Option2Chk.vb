''' <summary>
''' Wraps a two-choice radio group and a check box inside a captioned group, so callers treat them
''' as one control with captions in two languages and a combined numeric value. The caption
''' properties read and write the child controls directly, and each option's second-language text is
''' kept in its item Tag. ValueGrp packs the selected option (1 or 2) and the check box state (plus
''' 2 when checked) into one Byte, and its setter unpacks that number again; ValueOpt returns the
''' option alone. ValueChanged is forwarded only from the radio group, so toggling the check box by
''' itself does not raise it.
''' </summary>
Public Class AP_Option2Chk
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Forces a fixed height of 54 on every load, overriding whatever size the designer or
        ' parent set.
        Me.Height = 54
    End Sub
    Public Property ItemsLayout As DevExpress.XtraEditors.RadioGroupItemsLayout
        Get
            ' The cast exposes the RepositoryItemRadioGroup layout setting, so callers can arrange
            ' the options without reaching into opt.
            Return CType(Me.opt.Properties, DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup).ItemsLayout
        End Get
        Set(ByVal value As DevExpress.XtraEditors.RadioGroupItemsLayout)
            CType(Me.opt.Properties, DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup).ItemsLayout = value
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
            ' Index 0 is the first option; the radio group must hold at least two items or these
            ' accessors throw.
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
    Public Property Text1Chk As String
        Get
            Return Me.chk.Text
        End Get
        Set(ByVal value As String)
            Me.chk.Text = value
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
    Public Property Text2Chk As String
        Get
            Return chk.Text2
        End Get
        Set(value As String)
            chk.Text2 = value
        End Set
    End Property
    Public Property TooltipChk As String
        Get
            Return Me.chk.ToolTip
        End Get
        Set(ByVal value As String)
            Me.chk.ToolTip = value
        End Set
    End Property

    Public ReadOnly Property ValueOpt As Byte
        Get
            Return CType(Me.opt.EditValue, Byte)
        End Get
    End Property

    Public Property ValueGrp As Byte
        Get
            ' Example: option 2 selected with the box checked gives 2 + 2 = 4, and option 1
            ' unchecked gives 1.
            If chk.Checked = True Then
                Return Me.opt.EditValue + 2
            Else
                Return Me.opt.EditValue
            End If
        End Get
        Set(ByVal value As Byte)
            ' grb receives the raw value before it is unpacked, so it keeps values outside 1 to 4
            ' as given even though the controls below are normalised.
            Me.grb.Value = value
            Select Case value
                Case 2
                    Me.chk.Checked = False
                    Me.opt.EditValue = CByte(2)
                Case 3
                    Me.chk.Checked = True
                    Me.opt.EditValue = CByte(1)
                Case 4
                    Me.chk.Checked = True
                    Me.opt.EditValue = CByte(2)
                ' Any other value, 0 and 1 included, falls back to option 1 unchecked, so writing
                ' 0 and then reading ValueGrp returns 1.
                Case Else
                    Me.chk.Checked = False
                    Me.opt.EditValue = CByte(1)
            End Select

        End Set
    End Property
    Public Property IsChecked As Boolean
        Get
            Return Me.chk.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.chk.Checked = value
        End Set
    End Property
    Public Property EnabledChk As Boolean
        Get
            Return Me.chk.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.chk.Enabled = value
        End Set
    End Property

    Public Event ValueChanged As OnValueChanged

    Private Sub opt_EditValueChanged(sender As Object, e As EventArgs) Handles opt.EditValueChanged
        ' Raised only for the radio selection; check box changes reach callers only when they read
        ' IsChecked or ValueGrp.
        RaiseEvent ValueChanged(Me, New EventArgs)
    End Sub

    Public Delegate Sub OnValueChanged(sender As Object, e As EventArgs)
End Class
