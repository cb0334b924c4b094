' Fetches customers, products or sales orders from SF, depending on which menu opened the form,
' for a chosen date range and action. On load, the form fills in default range and action values.
' A print-bar click formats the range and configures the matching SF object. It then calls that
' object's Get method and shows the input and output JSON it hands back.
Option Compare Text

Public Class CZ_frmApiGetSF : Inherits Libs.JS_Form
    Public Property [from] As String
    Public Property [to] As String

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Today has no time part, so the default range starts at midnight of the previous day.
        ucDateTime.Date1 = Today.AddDays(-1)
        ucDateTime.Date2 = Now
        optAction.EditValue = "create"
    End Sub

    Private Sub grOutput_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles grOutput.CustomButtonClick
        ' Only the button tagged Copy acts, and an empty output is skipped because
        ' Clipboard.SetText throws on empty text.
        If e.Button.Properties.Tag.Equals("Copy") Then
            If Not String.IsNullOrEmpty(txtOutputJson.Text) Then Clipboard.SetText(txtOutputJson.Text, TextDataFormat.UnicodeText)
        End If
    End Sub

    Private Sub Me_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        Libs.JS_Funs.JS_WaitFormShow()
        With ucDateTime
            ' Parts are not zero-padded, so a minute of 5 is written as 5, not 05, in
            ' Year-Month-Day Hour:Minute:Second order.
            [from] = $"{.Date1.Year}-{.Date1.Month}-{.Date1.Day} {.Date1.Hour}:{.Date1.Minute}:{.Date1.Second}"
            [to] = $"{.Date2.Year}-{.Date2.Month}-{.Date2.Day} {.Date2.Hour}:{.Date2.Minute}:{.Date2.Second}"
        End With
        Dim ret As Boolean = False
        Dim input As String = ""
        Dim output As String = ""
        ' Clearing the message first means a failed fetch leaves no earlier success text showing.
        JS_PrintBar1.Msg = ""
        
        ' A MenuID outside these three cases fetches nothing, yet the wait form is still closed
        ' afterwards.
        Select Case MenuAllow.MenuID
            Case "CLO" 'Khách hàng
                Dim data As New SF_Accounts : With data
                    .IsBreak = chkBreak.Checked
                    .type = optAction.EditValue.ToString
                    .[from] = [from]
                    .[to] = [to]
                End With : ret = data.AccountGet(input, output)
                txtInputJson.Text = input
                txtOutputJson.Text = output
                If ret Then JS_PrintBar1.Msg = "Đã cập nhật danh mục Đối tượng từ SF."
            Case "CLI" 'Hàng hóa vật tư
                Dim data As New SF_Products : With data
                    .IsBreak = chkBreak.Checked
                    .type = optAction.EditValue.ToString
                    .[from] = [from]
                    .[to] = [to]
                End With : ret = data.ProductGet(input, output)
                txtInputJson.Text = input
                txtOutputJson.Text = output
                If ret Then JS_PrintBar1.Msg = "Đã cập nhật danh mục Hàng hóa vật tư từ SF."
            Case "SO" 'Đơn hàng
                Dim data As New SF_SalesOrder : With data
                    .IsBreak = chkBreak.Checked
                    .type = optAction.EditValue.ToString
                    .[from] = [from]
                    .[to] = [to]
                End With : ret = data.SalesOrderGet(input, output)
                txtInputJson.Text = input
                txtOutputJson.Text = output
                If ret Then JS_PrintBar1.Msg = "Đã cập nhật danh sách Đơn hàng từ SF."
        End Select
        Libs.JS_Funs.JS_WaitFormClose()
    End Sub
End Class    
