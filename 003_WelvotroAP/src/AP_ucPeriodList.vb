' A user control for choosing a from-period and a to-period in two lookup combos, both filled by
' the same period-list loader using the shared iRange and iPeriodic settings. DataLoad must run
' first: it fills both combos and then sets each to JS_Common.JS_PeriodID. The two TextChanged
' handlers keep the start item at or before the end item by copying the changed combo's text to
' the other one. IsErrorValidate checks order and period type again before the caller reads Date1,
' Date2 or the period IDs.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JSSQL
Imports Welvotro.Libs.JS_Common
Public Class AP_ucPeriodList

    ''' <summary>
    ''' Chung từ liên quan
    ''' </summary>
    Public Property TransID As String = ""

    ''' <summary>
    ''' Assigning Nothing to a Byte yields 0, so the default is the first mode listed in the
    ''' trailing comment.
    ''' </summary>
    Public Property iRange As Byte = Nothing   ' = 0 For YYYYMM, 1: YYYYMMM, 2: YYYYYY
    Public Property iPeriodic As Byte = 1 '  =  1: Month, 2: Quater; 3: Year


    <Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Date1() As Date
        Get
            ' Date1 comes from the first combo's selected row and Date2 from the second combo's,
            ' so the pair runs from the start combo's Date1 to the end combo's Date2.
            Return cmbPeriodID1.GetColumnValue("Date1")
        End Get
    End Property

    <Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Date2() As Date
        Get
            Return cmbPeriodID2.GetColumnValue("Date2")
        End Get
    End Property

    <Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property PeriodID1 As String
        Get
            Return cmbPeriodID1.Text
        End Get
        Set(ByVal Value As String)
            ' Setting Text fires cmbPeriodID1_TextChanged, which may also change the second combo.
            cmbPeriodID1.Text = Value
        End Set
    End Property

    <Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property PeriodID2 As String
        Get
            Return cmbPeriodID2.Text
        End Get
        Set(ByVal Value As String)
            cmbPeriodID2.Text = Value
        End Set
    End Property

    Public Property PeriodID1Enable() As Boolean
        Get
            Return cmbPeriodID1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cmbPeriodID1.Enabled = Value
        End Set
    End Property
    Public Property PeriodID2Enable() As Boolean
        Get
            Return cmbPeriodID2.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cmbPeriodID2.Enabled = Value
        End Set
    End Property

    Public Function IsErrorValidate() As Boolean
        ' Errors are cleared first so marks from an earlier failed check do not remain; every
        ' failing branch returns True after setting its messages.
        JS_ErrorPro.Clear()
        If JS_ErrorValidate(cmbPeriodID1, "") = True Then Return True
        If JS_ErrorValidate(cmbPeriodID2, "") = True Then Return True

        ' Order is judged by list position, not by the text, so it depends on the loader listing
        ' periods in ascending order.
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ phải <= Đến kỳ.")
            JS_ErrorPro.SetError(cmbPeriodID2, "Từ kỳ phải <= Đến kỳ.")
            Return True
        End If

        ' Period IDs of different types can differ in length; when the lengths match, the Q and H
        ' checks below still compare the types.
        If cmbPeriodID1.Text.Length <> cmbPeriodID2.Text.Length Then
            JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ và Đến kỳ phải cùng loại (M/Q/H/Y).")
            JS_ErrorPro.SetError(cmbPeriodID2, "Từ kỳ và Đến kỳ phải cùng loại (M/Q/H/Y).")
            Return True
        End If
        ' And binds tighter than Or, so this reads as (first has Q and second not) or (second has
        ' Q and first not).
        If cmbPeriodID1.Text.Contains("Q") And Not cmbPeriodID2.Text.Contains("Q") Or cmbPeriodID2.Text.Contains("Q") And Not cmbPeriodID1.Text.Contains("Q") Then
            JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ và Đến kỳ phải cùng loại (M/Q/H/Y).")
            JS_ErrorPro.SetError(cmbPeriodID2, "Từ kỳ và Đến kỳ phải cùng loại (M/Q/H/Y).")
            Return True
        End If
        If cmbPeriodID1.Text.Contains("H") And Not cmbPeriodID2.Text.Contains("H") Or cmbPeriodID2.Text.Contains("H") And Not cmbPeriodID1.Text.Contains("H") Then
            JS_ErrorPro.SetError(cmbPeriodID1, "Từ kỳ và Đến kỳ phải cùng loại (M/Q/H/Y).")
            JS_ErrorPro.SetError(cmbPeriodID2, "Từ kỳ và Đến kỳ phải cùng loại (M/Q/H/Y).")
            Return True
        End If
        Return False
    End Function

    Public Sub DataLoad()
        Dim C1 As CL.AD_cmbPeriodList
        ' A separate loader is used for each combo, so both get the same list built from the same
        ' settings.
        C1 = New CL.AD_cmbPeriodList
        With C1
            .Combo = cmbPeriodID1
            .iRange = Me.iRange

            .iPeriodic = iPeriodic
            .DataLoad()
        End With
        C1 = Nothing

        Dim C2 As CL.AD_cmbPeriodList
        C2 = New CL.AD_cmbPeriodList
        With C2
            .Combo = cmbPeriodID2
            .iRange = Me.iRange
            .iPeriodic = iPeriodic
            .DataLoad()
        End With
        C2 = Nothing


        ' Both combos get the same text, so their indexes are equal and the TextChanged handlers
        ' copy nothing.
        cmbPeriodID1.Text = JS_Common.JS_PeriodID
        cmbPeriodID2.Text = JS_Common.JS_PeriodID
    End Sub

    Private Sub cmbPeriodID1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodID1.TextChanged
        ' Example: if the first combo moves to index 5 while the second is at index 3, the second
        ' takes the first's text. Its own handler then sees equal indexes and stops.
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            cmbPeriodID2.Text = cmbPeriodID1.Text
        End If
    End Sub

    Private Sub cmbPeriodID2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodID2.TextChanged
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then
            cmbPeriodID1.Text = cmbPeriodID2.Text
        End If
    End Sub


    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixed height that fits the control's single row of combos.
        Me.Height = 40
    End Sub
End Class
