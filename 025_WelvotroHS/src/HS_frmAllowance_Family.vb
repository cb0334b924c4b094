''' <summary>
''' Dialog lấy tự thân nhân trong nhân viên
''' </summary>
Public Class HS_frmAllowance_Family
    Public Property Date2 As Date
    Public Property Amount As Decimal
    Public Property Month1 As Integer
    Public Property Month2 As Integer
    ''' <summary>
    ''' Each load resets the inputs to defaults: the date becomes the current date from JS_Common,
    ''' the amount becomes 0, and the month range becomes 0 to 180.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cldDate2.DateTime = Libs.JS_Common.JS_CurrentDate
        nudAmount.Value = 0
        nudM1.Value = 0
        nudM2.Value = 180
    End Sub
    ''' <summary>
    ''' Copies the inputs into the public properties, with the month spinners converted by CInt,
    ''' then sets DialogResult to OK so the caller reads these values after the dialog closes.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Date2 = cldDate2.DateTime
        Amount = nudAmount.Value
        Month1 = CInt(nudM1.Value)
        Month2 = CInt(nudM2.Value)
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
