' Wraps a two-item radio group inside a group box so a form can set the layout, a title and option
' captions in two languages, and a byte value. Writes to Value go to both the radio group and the
' group box. A change reported by either of them is raised again as this control's single
' ValueChanged event, with the control as sender.
Imports DevExpress.XtraEditors

Public Class AP_Option2

#Region "Event"
    Public Delegate Sub OnValueChanged(sender As Object, e As EventArgs)
    Public Event ValueChanged As OnValueChanged
#End Region
#Region "Form Event"
    ''' <summary>
    ''' Resets the height on every load, overriding whatever size the designer stored.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Height = 54
    End Sub
#End Region

#Region "Property"
    Public Property ItemsLayout As RadioGroupItemsLayout
        Get
            Return opt.Properties.ItemsLayout
        End Get
        Set(value As RadioGroupItemsLayout)
            opt.Properties.ItemsLayout = value
        End Set
    End Property
#End Region
#Region "Property Language"
    Public Property Text1Title As String
        Get
            Return grb.Text
        End Get
        Set(value As String)
            grb.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The option text properties index items 0 and 1 directly, so the radio group must already
    ''' hold at least two items when they are read or set.
    ''' </summary>
    Public Property Text1Opt1 As String
        Get
            Return opt.Properties.Items(0).Description
        End Get
        Set(value As String)
            opt.Properties.Items(0).Description = value
        End Set
    End Property
    Public Property Text1Opt2 As String
        Get
            Return opt.Properties.Items(1).Description
        End Get
        Set(value As String)
            opt.Properties.Items(1).Description = value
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
            ' The Tag is read through JS_IsNull with an empty string as the fallback, so an option
            ' whose English text was never set is meant to come back as an empty string.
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
#End Region

#Region "Property Value"
    ''' <summary>
    ''' The getter reads only the radio group, while the setter also keeps the group box value in
    ''' step.
    ''' </summary>
    Public Property Value As Byte
        Get
            Return CByte(opt.EditValue)
        End Get
        Set(value As Byte)
            opt.EditValue = value
            grb.Value = value
        End Set
    End Property
#End Region

#Region "Event"
    Private Sub grb_ValueChanged(sender As Object, e As EventArgs) Handles grb.ValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub

    Private Sub opt_EditValueChanged(sender As Object, e As EventArgs) Handles opt.EditValueChanged
        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub
#End Region
End Class
