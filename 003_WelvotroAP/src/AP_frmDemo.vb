''' <summary>
''' Demo form that, on load, fills a machine search with unlocked rows and applies a stored grid
''' layout; it can also open an Excel import dialog and write the entered amount in words.
''' </summary>
Public Class AP_frmDemo
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        With New CL.EM_slkMachine
            .Search = JS_Search1
            ' Where is set before DataLoad, so only rows with IsLocked equal to 0 reach
            ' JS_Search1.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New Libs.JS_GridLayout
            .GridID = "YPW31M"
            .GridView = JS_GridView1
            .Layout()
        End With
    End Sub
    Private Sub ExpPdf()
        Dim oPara As New Libs.JS_ParaFR
        With oPara
            .ReportRowID = "685C9F60A1B5"
        End With
        With New FR.FR_clsPrint
            .ParaFR = oPara
            .ExpPdf("")
        End With
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim o As New Libs.AP_ImportExcel
        o.ShowDialog()
    End Sub

    Private Sub JS_Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub JS_Button1_Click_1(sender As Object, e As EventArgs) Handles JS_Button1.Click
        ' Text is replaced first and the rest appended, so the memo ends with the EG wording above
        ' the VN wording.
        JS_MemoText1.Text = Libs.JS_Funs.JS_MoneyByWord(JS_CalcEdit1.Value, "EG", "USD")
        JS_MemoText1.AppendText(vbCrLf)
        JS_MemoText1.AppendText(Libs.JS_Funs.JS_MoneyByWord(JS_CalcEdit1.Value, "VN", "USD"))
    End Sub

    Private Sub btnApiSF_Click(sender As Object, e As EventArgs) Handles btnApiSF.Click

    End Sub
End Class
