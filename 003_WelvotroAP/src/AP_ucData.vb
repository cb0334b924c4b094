' Shows a title and two mutually exclusive options, and turns their state into a byte: 0 or 2, or
' 1 when the control does not apply. The two CheckedChanged handlers keep one option checked and
' copy the choice into pnl. The load handler shows the control only for a dual setup and
' preselects an option from JS_iData.
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs

Public Class AP_ucData


#Region "Property"
    Public Property TextTitle As String
        Get
            Return lblTitle.Text
        End Get
        Set(value As String)
            lblTitle.Text = value
        End Set
    End Property
    Public Property TextOpt1 As String
        Get
            Return opt1.Text
        End Get
        Set(value As String)
            opt1.Text = value
        End Set
    End Property
    Public Property TextOpt2 As String
        Get
            Return opt2.Text
        End Get
        Set(value As String)
            opt2.Text = value
        End Set
    End Property
    Public Property Value As Byte
        Get
            ' When the setup is not dual and the control is hidden, the getter returns 1 whatever
            ' option is checked.
            If JS_DesignMode Then Return 1
            If JS_SetupAP.IsDual OrElse Visible Then
                If opt1.Checked Then Return 0
                Return 2
            End If
            Return 1
        End Get
        Set(value As Byte)
            ' pnl takes the raw value first. If the checks below then flip, the handlers overwrite
            ' it with 0 or 2. For example, setting 1 while opt2 is checked leaves pnl at 0.
            pnl.Value = value
            opt1.Checked = IIf(value <= 1, True, False)
            opt2.Checked = IIf(value >= 2, True, False)
        End Set
    End Property
#End Region
#Region "Event"
    Private Sub opt1_CheckedChanged(sender As Object, e As EventArgs) Handles opt1.CheckedChanged
        ' Unchecking one option checks the other, so both never end up cleared. The nested handler
        ' call stops once a Checked value no longer changes.
        If opt1.Checked Then
            opt2.Checked = False
            pnl.Value = 0
        Else
            opt2.Checked = True
            pnl.Value = 2
        End If
    End Sub
    Private Sub opt2_CheckedChanged(sender As Object, e As EventArgs) Handles opt2.CheckedChanged
        If opt2.Checked Then
            opt1.Checked = False
            pnl.Value = 2
        Else
            opt1.Checked = True
            pnl.Value = 0
        End If
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Height = 34
        If DesignMode Then Exit Sub
        If JS_DesignMode Then Exit Sub
        Visible = JS_SetupAP.IsDual
        If JS_iData = 2 Then
            opt1.Checked = False
            opt2.Checked = True
        Else
            opt1.Checked = True
            opt2.Checked = False
        End If
    End Sub
#End Region
End Class
