' Shows a grid of rows from the AD_spDBA_User stored procedure for a date range picked in a popup
' option panel. On load it sets the range to the first of the current month through today, lays
' out the grid and runs the query. Pressing OK runs the query again with the chosen dates and
' closes the popup.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AD_ucUser

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If JS_Common.JS_DesignMode Then Exit Sub

        flpOption.ParentForm = Me.ParentForm
        ' The range starts on day 1 of the current month, so if today is the 17th the range is the
        ' 1st through the 17th.
        Me.cldDate1.DateTime = New Date(Today.Year, Today.Month, 1)
        Me.cldDate2.DateTime = Today

        Grid()
        DataLoad()
    End Sub

    Private Sub Grid()
        dgcList.Dock = DockStyle.Fill

        Dim udtGrid As New JS_GridLayout

        With udtGrid
            .GridID = "DBA1"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub DataLoad()
        Dim dtData As New DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDBA_User"
            ' Parameters are cleared first so that none left on the shared JS_SVR object from an
            ' earlier command are sent with this call.
            .SqlParaClear()
            .SqlParaAdd("@Date1", Me.cldDate1.DateTime)
            .SqlParaAdd("@Date2", Me.cldDate2.DateTime)
            dtData = .ReturnDataTable()
        End With

        dgcList.DataSource = dtData
    End Sub

    Public Sub ShowOption()
        ' Closing on an outer click is off only while the popup is shown or hidden here, and is
        ' turned back on afterwards.
        Me.flpOption.Options.CloseOnOuterClick = False

        If flpOption.IsPopupOpen Then
            Me.flpOption.HidePopup()
        Else
            Me.flpOption.ShowPopup()
        End If
        Me.flpOption.Options.CloseOnOuterClick = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DataLoad()

        flpOption.HidePopup()
    End Sub

    Private Sub cldDate2_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDate2.DateTimeChanged
        ' If the end date is moved before the start date, the start date follows it. With a start
        ' on the 10th and an end set to the 5th, both become the 5th. Changing only the start date
        ' does not run this check.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            cldDate1.DateTime = cldDate2.DateTime
        End If
    End Sub
End Class
