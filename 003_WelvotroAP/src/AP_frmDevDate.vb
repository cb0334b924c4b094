' Dialog that edits a start and end date, checks them against the window LtdDate1 to LtdDate2, and
' hands them back in DevDate1 and DevDate2 with DialogResult OK. The caller sets the limits and
' the initial dates before showing it, because Me_Load copies them into the editors only once.
' While the user edits, the two DateTimeChanged handlers keep start <= end. The print-bar click
' validates with BefSave before copying the editors back. Setting DevDate locks the start editor,
' so both dates then move together.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.Libs

Public Class AP_frmDevDate
    Public Property LtdDate1 As Date
    Public Property LtdDate2 As Date = JS_Common.JS_EndDate
    Public Property DevDate1 As Date
    Public Property DevDate2 As Date
    Public Property Date1Enable As Boolean = True
    ''' <summary>One date (start = end, start locked), as MM_ucMasterGantt edits it.</summary>
    Public Property DevDate As Date
        Get
            Return DevDate2
        End Get
        Set(value As Date)
            DevDate1 = value : DevDate2 = value : Date1Enable = False
        End Set
    End Property

    ''' <summary>
    ''' Runs its checks in order and marks only the first failing editor through JS_ErrorPro.
    ''' DateDiff by day ignores the time of day.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        If DateDiff(DateInterval.Day, CDate(cldDevDate1.DateTime), CDate(cldDevDate2.DateTime)) < 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDevDate1, "Ngày bắt đầu phải <= Ngày kết thúc.")
            Return False
        ElseIf DateDiff(DateInterval.Day, LtdDate1, CDate(cldDevDate1.DateTime)) < 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDevDate1, "Ngày bắt đầu phải sau ngày (>=): " & LtdDate1.ToShortDateString)
            Return False
        ElseIf DateDiff(DateInterval.Day, LtdDate2, CDate(cldDevDate2.DateTime)) > 0 Then
            JS_Common.JS_ErrorPro.SetError(cldDevDate2, "Ngày kết thúc phải trước ngày (<=): " & LtdDate2.ToShortDateString)
            Return False
        End If
        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cldDevDate1.DateTime = CDate(DevDate1)
        cldDevDate2.DateTime = CDate(DevDate2)
        cldDevDate1.Enabled = Date1Enable
    End Sub

    Private Sub Me_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' On failure the dialog stays open and DialogResult is left unchanged.
        If Not BefSave() Then Exit Sub
        DevDate1 = CDate(cldDevDate1.DateTime)
        DevDate2 = CDate(cldDevDate2.DateTime)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cldDevDate1_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDevDate1.DateTimeChanged
        ' Moving the start past the end pushes the end forward to match. The resulting change
        ' event on the end editor then sees equal dates and does nothing further.
        If DateDiff(DateInterval.Day, CDate(cldDevDate1.DateTime), CDate(cldDevDate2.DateTime)) < 0 Then cldDevDate2.DateTime = cldDevDate1.DateTime
    End Sub

    Private Sub cldDevDate2_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDevDate2.DateTimeChanged
        ' With the start locked, every end change is mirrored into the start to keep single-date
        ' mode. Otherwise an end earlier than the start pulls the start back.
        If Not Date1Enable Then
            cldDevDate1.DateTime = cldDevDate2.DateTime
        Else
            If DateDiff(DateInterval.Day, CDate(cldDevDate1.DateTime), CDate(cldDevDate2.DateTime)) < 0 Then cldDevDate1.DateTime = cldDevDate2.DateTime
        End If
    End Sub
End Class
