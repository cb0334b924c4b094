' A two-date range picker control that exposes both dates and their enabled state to callers. When
' either picker finishes validation, the control compares the two dates by calendar day. If the
' end date falls before the start date, it moves the other picker to match the one just edited, so
' the range stays ordered. On load the control's height is fixed at 40.
Imports System.ComponentModel
Imports System.Windows.Forms
Public Class AP_ucRangeDate


    ''' <summary>
    ''' These attributes hide the property from the designer's property grid and keep its value out
    ''' of generated form code, so it is set only at runtime.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Date1 As Date
        Get
            Return cldDate1.DateTime
        End Get
        Set(value As Date)
            cldDate1.DateTime = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Date2 As Date
        Get
            Return cldDate2.DateTime
        End Get
        Set(value As Date)
            cldDate2.DateTime = value
        End Set
    End Property

    '-------------------------------------------------------
    Public Property Date1Enable As Boolean
        Get
            Return Me.cldDate1.Enabled
        End Get
        Set(value As Boolean)
            Me.cldDate1.Enabled = value
        End Set
    End Property

    Public Property Date2Enable As Boolean
        Get
            Return Me.cldDate2.Enabled
        End Get
        Set(value As Boolean)
            Me.cldDate2.Enabled = value
        End Set
    End Property

    Private Sub cldDate1_Validated(sender As Object, e As EventArgs) Handles cldDate1.Validated
        ' DateDiff by Day counts the day boundaries from Date1 to Date2. For example, a Date1 of
        ' the 10th and a Date2 of the 8th gives -2, so Date2 becomes the 10th. Two times on the
        ' same day give 0 and are left alone.
        If DateDiff(DateInterval.Day, Me.cldDate1.DateTime, Me.cldDate2.DateTime) < 0 Then
            Me.cldDate2.DateTime = Me.cldDate1.DateTime
        End If
    End Sub

    Private Sub cldDate2_Validated(sender As Object, e As EventArgs) Handles cldDate2.Validated
        ' The same day check as above, except here Date1 is pulled back to Date2, so the picker
        ' just edited wins.
        If DateDiff(DateInterval.Day, Me.cldDate1.DateTime, Me.cldDate2.DateTime) < 0 Then
            Me.cldDate1.DateTime = Me.cldDate2.DateTime
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = 40
    End Sub
End Class
