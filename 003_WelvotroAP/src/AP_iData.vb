' Presents a two-choice selector, opt1 and opt2, inside grb and encodes the choice as a byte: 0
' for opt1, 2 for opt2, and 1 when the control does not apply. The two CheckedChanged handlers
' keep the options complementary and mirror the code into grb.Value. On load the control hides
' itself unless SetupAP.IsDual is set, and the Value getter then reports 1.
Imports Welvotro.Libs

Public Class AP_iData
    Property TextTitle() As String
        Set(ByVal Value As String)
            grb.Text = Value
        End Set
        Get
            Return grb.Text
        End Get
    End Property
    Property TextOpt1() As String
        Set(ByVal Value As String)
            opt1.Text = Value
        End Set
        Get
            Return opt1.Text
        End Get
    End Property
    Property TextOpt2() As String
        Set(ByVal Value As String)
            opt2.Text = Value
        End Set
        Get
            Return opt2.Text
        End Get
    End Property
    Public Property Value() As Byte
        Set(ByVal Value As Byte)
            ' Any value up to 1 checks opt1, and 2 or more checks opt2; for example, writing 1
            ' checks opt1, so a visible control then reads back 0.
            opt1.Checked = IIf(Value <= 1, True, False)
            opt2.Checked = IIf(Value >= 2, True, False)
            grb.Value = Value
        End Set
        Get
            If JS_DesignMode Then Return 1
            ' When the control is hidden and not dual, the choice does not apply, so the neutral
            ' code 1 is returned whatever is checked.
            If SetupAP.IsDual OrElse Visible Then
                If opt1.Checked Then Return 0 Else Return 2
            Else
                Return 1
            End If
        End Get
    End Property
    Private Sub opt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt1.CheckedChanged
        ' Unchecking one option checks the other, whose handler then runs once and finds its
        ' partner already matching, so the cascade stops after one round.
        If opt1.Checked Then
            opt2.Checked = False : grb.Value = 0
        Else
            opt2.Checked = True : grb.Value = 2
        End If
    End Sub
    Private Sub opt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt2.CheckedChanged
        If opt2.Checked Then
            opt1.Checked = False : grb.Value = 2
        Else
            opt1.Checked = True : grb.Value = 0
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Exit Sub
        ' Fixed height of 54; outside design mode, visibility follows SetupAP.IsDual.
        Height = 54 : If Not JS_DesignMode Then Visible = SetupAP.IsDual
    End Sub
End Class
