' User control that charts three count columns per period over a chosen period range. On load it
' fills both period combos, defaults the range from January of the current year to today, then
' runs AD_spDBA_HRM2 and binds one chart series to each count column. The option popup is opened
' around this first load and then hidden. The OK button reruns the query for the chosen range and
' closes the popup.
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common

Public Class AD_ucHRM2

#Region "Private Sub"
    Private Sub ComboLoad()
        ' nguồn dữ liệu cho danh sách truy vấn
        Dim loResourceQry As New CL.AD_cmbPeriodList
        With loResourceQry
            .Combo = cmbPeriodID1
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With
        Dim loResourceQry2 As New CL.AD_cmbPeriodList
        With loResourceQry2
            .Combo = cmbPeriodID2
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With


        ' Start defaults to the period holding January 1 of this year, end to today's period.
        cmbPeriodID1.Text = JS_GetPeriodID(New Date(Today.Year, 1, 1))
        cmbPeriodID2.Text = JS_GetPeriodID(Today)
    End Sub

#End Region

    Public Sub DataLoad()
        ' An empty combo falls back to JS_PeriodID, so the procedure never receives an empty
        ' period.
        If cmbPeriodID1.Text.Equals("") = True Then cmbPeriodID1.Text = JS_PeriodID
        If cmbPeriodID2.Text.Equals("") = True Then cmbPeriodID2.Text = JS_PeriodID

        Dim ldtbTmp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDBA_HRM2"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID1", cmbPeriodID1.Text)
            .SqlParaAdd("@PeriodID2", cmbPeriodID2.Text)
            ldtbTmp = .ReturnDataTable
        End With

        With ChartControl1
            ' All three series share one table, with PeriodID as the argument and one count column
            ' each, so every period gets three values.
            .Series(0).DataSource = ldtbTmp
            .Series(0).ArgumentDataMember = "PeriodID"
            .Series(0).ValueDataMembers.AddRange(New String() {"CountB"})
            .Series(0).LegendText = "Tăng"
            .Series(0).Name = "Tăng"

            .Series(1).DataSource = ldtbTmp
            .Series(1).ArgumentDataMember = "PeriodID"
            .Series(1).ValueDataMembers.AddRange(New String() {"CountC"})
            .Series(1).LegendText = "Giảm"
            .Series(1).Name = "Giảm"

            .Series(2).DataSource = ldtbTmp
            .Series(2).ArgumentDataMember = "PeriodID"
            .Series(2).ValueDataMembers.AddRange(New String() {"CountD"})
            .Series(2).LegendText = "Đang làm"
            .Series(2).Name = "Đang làm"
        End With

    End Sub
    Public Sub ShowOption()
        flpOption.Options.CloseOnHidingOwner = False
        flpOption.Options.CloseOnOuterClick = True
        ' Each call toggles the popup, so a second call closes it.
        If flpOption.IsPopupOpen = True Then
            flpOption.HidePopup()
        Else
            flpOption.ShowPopup()
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipped in the designer so no database call runs there.
        If Me.DesignMode = True Then Exit Sub

        flpOption.ParentForm = Me.ParentForm
        flpOption.ShowPopup()

        ComboLoad()
        DataLoad()

        flpOption.HidePopup()
    End Sub

    Private Sub cmbPeriodID1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodID1.TextChanged
        ' Compared by list index, not text: a start after the end pulls the end up to match. That
        ' change fires the other handler, but the indexes are then equal, so nothing loops.
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then cmbPeriodID2.Text = cmbPeriodID1.Text
    End Sub

    Private Sub cmbPeriodID2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodID2.TextChanged
        If cmbPeriodID1.ItemIndex > cmbPeriodID2.ItemIndex Then cmbPeriodID1.Text = cmbPeriodID2.Text
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DataLoad()
        flpOption.HidePopup()
    End Sub
End Class
