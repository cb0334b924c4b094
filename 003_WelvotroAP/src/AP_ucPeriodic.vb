' A user control for choosing a periodicity code and a from/to pair of periods from three combos.
' DataLoad fills the code list and both period lists, then defaults the code to "M" and both
' periods to JS_PeriodID. The TextChanged handlers keep the two period combos in order, or copy
' one into the other when the other is disabled. IsErrorValidate checks that each chosen period
' fits the chosen code. Date1 and Date2 read date columns from the rows selected in the two period
' combos.
Option Compare Text

Imports Welvotro.CL, Welvotro.Libs

Public Class AP_ucPeriodic

    ''' <summary>
    ''' Range and Period are copied into the period-list loaders only inside DataLoad, so they must
    ''' be set before DataLoad is called, and changing them afterwards does not reload the lists.
    ''' </summary>
    Public Property Range As Byte = 0
    Public Property Period As Byte = 1

    ''' <summary>
    ''' Date1 comes from the row selected in the first period combo and Date2 from the row selected
    ''' in the second, so together they span both choices.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Date1 As Date
        Get
            Return Me.cmbPeriodID1.GetColumnValue("Date1")
        End Get
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Date2 As Date
        Get
            Return Me.cmbPeriodID2.GetColumnValue("Date2")
        End Get
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Periodic As String
        Get
            Return cmbPeriodic.Text
        End Get
        Set(value As String)
            Me.cmbPeriodic.Text = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property PeriodID1 As String
        Get
            Return cmbPeriodID1.Text
        End Get
        Set(value As String)
            Me.cmbPeriodID1.Text = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property PeriodID2 As String
        Get
            Return cmbPeriodID2.Text
        End Get
        Set(value As String)
            Me.cmbPeriodID2.Text = value
        End Set
    End Property

    Public Property PeriodicEnable As Boolean
        Get
            Return Me.cmbPeriodic.Enabled
        End Get
        Set(value As Boolean)
            Me.cmbPeriodic.Enabled = value
        End Set
    End Property


    Public Property PeriodID1Enable As Boolean
        Get
            Return Me.cmbPeriodID1.Enabled
        End Get
        Set(value As Boolean)
            Me.cmbPeriodID1.Enabled = value
        End Set
    End Property

    Public Property PeriodID2Enable As Boolean
        Get
            Return Me.cmbPeriodID2.Enabled
        End Get
        Set(value As Boolean)
            Me.cmbPeriodID2.Enabled = value
        End Set
    End Property


    ''' <summary>
    ''' Clears earlier errors first, then returns True at the first failing check, so at most one
    ''' new error mark is set per call; False means every check passed.
    ''' </summary>
    Public Function IsErrorValidate() As Boolean
        JS_ErrorPro.Clear()
        If JS_ErrorValidate(cmbPeriodic, "") Then
            Return True
        End If

        If JS_ErrorValidate(cmbPeriodID1, "") Then
            Return True
        End If

        If JS_ErrorValidate(cmbPeriodID2, "") Then
            Return True
        End If

        ' Under Option Compare Text this Select Case ignores case, so "m" matches "M".
        ' String.Contains is still case-sensitive, so a lowercase "q" would not satisfy the
        ' quarter check. A code matching none of these cases skips the format checks and passes.
        Select Case cmbPeriodic.Text
            Case "M" ' Tháng
                ' For "M" a period text is rejected if it is not exactly 7 characters long or if
                ' it contains "H" or "Q".
                If (cmbPeriodID1.Text.Length <> 7 OrElse cmbPeriodID1.Text.Contains("H")) OrElse cmbPeriodID1.Text.Contains("Q") Then
                    JS_ErrorPro.SetError(cmbPeriodID1, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If
                If (cmbPeriodID2.Text.Length <> 7 OrElse cmbPeriodID2.Text.Contains("H")) OrElse cmbPeriodID2.Text.Contains("Q") Then
                    JS_ErrorPro.SetError(cmbPeriodID2, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If


            Case "Q" ' Quý
                If Not cmbPeriodID1.Text.Contains("Q") Then
                    JS_ErrorPro.SetError(cmbPeriodID1, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If
                If Not cmbPeriodID2.Text.Contains("Q") Then
                    JS_ErrorPro.SetError(cmbPeriodID2, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If


            Case "H"
                If Not cmbPeriodID1.Text.Contains("H") Then
                    JS_ErrorPro.SetError(cmbPeriodID1, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If
                If Not cmbPeriodID2.Text.Contains("H") Then
                    JS_ErrorPro.SetError(cmbPeriodID2, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If
            Case "Y" ' Năm
                ' For "Y" only a 7-character text is rejected; any other length passes.
                If cmbPeriodID1.Text.Length = 7 Then
                    JS_ErrorPro.SetError(cmbPeriodID1, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If
                If cmbPeriodID2.Text.Length = 7 Then
                    JS_ErrorPro.SetError(cmbPeriodID2, "Anh/Chị chọn Kỳ không đúng.")
                    Return True
                End If

        End Select

        Return False
    End Function

    Public Sub DataLoad()
        With New AP_cmbSystemList
            .Combo = cmbPeriodic
            .FilterID = "Periodic"
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID1
            .iRange = Me.Range
            .iPeriodic = Me.Period
            .DataLoad()
        End With

        With New AD_cmbPeriodList
            .Combo = cmbPeriodID2
            .iRange = Me.Range
            .iPeriodic = Me.Period
            .DataLoad()
        End With

        ' Setting cmbPeriodID1 raises its TextChanged handler, which may already change
        ' cmbPeriodID2 before the next line sets it.
        Me.cmbPeriodic.Text = "M"
        Me.cmbPeriodID1.Text = JS_PeriodID
        Me.cmbPeriodID2.Text = JS_PeriodID
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Forces the control to a height of 40 each time it loads, whatever size the designer gave
        ' it.
        Me.Height = 40
    End Sub

    ''' <summary>
    ''' When the second combo is enabled it is moved only if it sits before the first. For example,
    ''' if the first combo's index is 5 and the second's is 3, the second takes the first's text.
    ''' When the second combo is disabled it always mirrors the first. Setting the text raises
    ''' cmbPeriodID2_TextChanged.
    ''' </summary>
    Private Sub cmbPeriodID1_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID1.TextChanged
        If Me.cmbPeriodID2.Enabled Then
            If Me.cmbPeriodID1.ItemIndex > Me.cmbPeriodID2.ItemIndex Then Me.cmbPeriodID2.Text = Me.cmbPeriodID1.Text
        Else
            Me.cmbPeriodID2.Text = Me.cmbPeriodID1.Text
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: when the first combo is enabled it is pulled back to the second
    ''' only if the pair is out of order, and when it is disabled it always copies the second.
    ''' </summary>
    Private Sub cmbPeriodID2_TextChanged(sender As Object, e As EventArgs) Handles cmbPeriodID2.TextChanged
        If Me.cmbPeriodID1.Enabled Then
            If Me.cmbPeriodID1.ItemIndex > Me.cmbPeriodID2.ItemIndex Then Me.cmbPeriodID1.Text = Me.cmbPeriodID2.Text
        Else
            Me.cmbPeriodID1.Text = Me.cmbPeriodID2.Text
        End If
    End Sub
End Class
