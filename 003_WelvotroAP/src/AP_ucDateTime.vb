' A date-range picker control that wraps two DevExpress date editors and a title label. Its public
' properties read and write the child controls directly. Validation handlers keep the first date
' no later than the second, and text changes in either editor raise the control's own TextChanged.
Imports DevExpress.XtraEditors
Public Class AP_ucDateTime
    Inherits XtraUserControl
    ''' <summary>
    ''' These attributes hide the property from the property grid and keep it out of
    ''' designer-generated code, so the date is only set at run time.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Date1() As Date
        Get
            Return cldDate1.DateTime
        End Get
        Set(ByVal value As Date)
            cldDate1.DateTime = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Date2() As Date
        Get
            Return cldDate2.DateTime
        End Get
        Set(ByVal value As Date)
            cldDate2.DateTime = value
        End Set
    End Property
    Public Property TextTitle() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal Value As String)
            lblTitle.Text = Value
        End Set
    End Property
    Public Property Date1Enable() As Boolean
        Get
            Return cldDate1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cldDate1.Enabled = Value
        End Set
    End Property
    Public Property Date2Enable() As Boolean
        Get
            Return cldDate2.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cldDate2.Enabled = Value
        End Set
    End Property
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The height is fixed at 40 on load, whatever size the designer gave.
        Me.Height = 40
    End Sub
    Private Sub cldDate1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate1.Validated
        ' If the first date is 10 March and the second is 5 March, the second becomes 10 March.
        If cldDate1.DateTime > cldDate2.DateTime Then cldDate2.DateTime = cldDate1.DateTime
    End Sub
    Private Sub cldDate2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate2.Validated
        ' This mirrors the first handler: an earlier second date pulls the first date back to
        ' match it.
        If cldDate1.DateTime > cldDate2.DateTime Then cldDate1.DateTime = cldDate2.DateTime
    End Sub
    Private Sub cldDate1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate1.TextChanged
        ' A change to either editor raises this control's TextChanged, so consumers only need to
        ' watch one event.
        Me.OnTextChanged(e)
    End Sub
    Private Sub cldDate2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate2.TextChanged
        Me.OnTextChanged(e)
    End Sub
End Class
