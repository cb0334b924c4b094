' Charts a breakdown of staff by one category. Each button calls DataLoad with a category code.
' DataLoad runs the AD_spDBA_HRM1 stored procedure through the shared JS_Common.JS_SVR object with
' that code, binds the returned ArgName/ArgValue rows to the chart's first series, titles the
' legend and closes the option popup. ShowOption toggles that popup. The Load handler ties the
' popup to the parent form and draws the "S" chart first.
Option Compare Text
Imports System.Data
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class AD_ucHRM1
    Public Sub DataLoad(ByVal _ArgID As String)
        Dim dtb As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDBA_HRM1"
            .SqlParaClear()
            .SqlParaAdd("@ArgID", _ArgID)
            dtb = .ReturnDataTable
        End With
        ChartControl1.Series(0).DataSource = dtb
        ChartControl1.Series(0).ArgumentDataMember = "ArgName"
        ChartControl1.Series(0).ValueDataMembers.AddRange(New String() {"ArgValue"})
        ' Option Compare Text makes these matches case-insensitive, so "ta" still gets the
        ' seniority title. Any unlisted code, including "S", gets the gender title.
        Select Case _ArgID
            Case "A"
                ChartControl1.Legend.Title.Text = "Độ tuổi"
            Case "TN"
                ChartControl1.Legend.Title.Text = "Thâm niên"
            Case "ACA"
                ChartControl1.Legend.Title.Text = "Trình độ"
            Case "D"
                ChartControl1.Legend.Title.Text = "Bộ phận"
            Case "B"
                ChartControl1.Legend.Title.Text = "Đơn vị"
            Case Else
                ChartControl1.Legend.Title.Text = "Giới tính"
        End Select
        flpOption.HidePopup()

    End Sub
    Public Sub ShowOption()
        ' Keeps the popup when its owner hides, but lets an outside click close it.
        flpOption.Options.CloseOnHidingOwner = False
        flpOption.Options.CloseOnOuterClick = True
        If flpOption.IsPopupOpen = True Then
            flpOption.HidePopup()
        Else
            flpOption.ShowPopup()
        End If
    End Sub
    Private Sub btnSex_Click(sender As Object, e As EventArgs) Handles btnSex.Click
        DataLoad("S")
    End Sub

    Private Sub btnAge_Click(sender As Object, e As EventArgs) Handles btnAge.Click
        DataLoad("A")
    End Sub

    Private Sub btnSenior_Click(sender As Object, e As EventArgs) Handles btnSenior.Click
        DataLoad("TN")
    End Sub

    Private Sub btnAca_Click(sender As Object, e As EventArgs) Handles btnAca.Click
        DataLoad("ACA")
    End Sub

    Private Sub btnDepart_Click(sender As Object, e As EventArgs) Handles btnDepart.Click
        DataLoad("D")
    End Sub

    Private Sub btnBranch_Click(sender As Object, e As EventArgs) Handles btnBranch.Click
        DataLoad("B")
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips the database query while the control is shown in the designer.
        If Me.DesignMode = True Then Return
        flpOption.ParentForm = ParentForm
        DataLoad("S")
    End Sub
End Class
