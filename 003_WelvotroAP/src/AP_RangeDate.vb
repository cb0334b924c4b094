''' <summary>
''' Wraps two date editors as a from/to range for report filters and keeps that range in order.
''' Date1 and Date2 read and write the editors' DateTime values directly, and the two Enable
''' properties switch each editor on or off. After either editor passes validation, DateDiff counts
''' days from the first date to the second. A negative count means the range is reversed, so the
''' other editor is set to the date just entered. For example, if Date2 holds the 5th and Date1 is
''' validated as the 10th, Date2 also becomes the 10th.
''' </summary>
Public Class AP_RangeDate

#Region " Properties "
    <System.ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Date1() As Date
        Get
            Return cldDate1.DateTime
        End Get
        Set(ByVal Value As Date)
            cldDate1.DateTime = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False), ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Date2() As Date
        Get
            Return cldDate2.DateTime
        End Get
        Set(ByVal Value As Date)
            cldDate2.DateTime = Value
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
#End Region

    Private Sub cldDate1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate1.Validated
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            cldDate2.DateTime = cldDate1.DateTime
        End If
    End Sub

    Private Sub cldDate2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cldDate2.Validated
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            cldDate1.DateTime = cldDate2.DateTime
        End If
    End Sub
End Class
