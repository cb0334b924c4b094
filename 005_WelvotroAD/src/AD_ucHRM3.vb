' A user control that lists rows from the AD_spDBA_HRM3 stored procedure for a chosen date range,
' with one column per day, and colours cells by the row's TransID. On load, the range runs from
' the first of the current month to today. The OK button checks the range, rebuilds the date
' columns and reloads the data. ExpDate is set in Grid and read by CustomDrawCell, so Grid must
' run before painting.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.CL

Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.AP.AP_ucPLB3


Public Class AD_ucHRM3

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Skips setup in the designer, where the date pickers and server call should not run.
        If Me.DesignMode = True Then Exit Sub
        flpOption.ParentForm = Me.ParentForm
        cldDate1.DateTime = New Date(Today.Year, Today.Month, 1)
        cldDate2.DateTime = Today
        Grid()
        DataLoad()
    End Sub

    ''' <summary>
    ''' The day before cldDate1, which is the first date column Grid adds; CustomDrawCell compares
    ''' cells against it.
    ''' </summary>
    Private Property ExpDate As Date

    Private Sub Grid(Optional _IsDayCol As Boolean = False)
        dgcList.Dock = DockStyle.Fill

        Dim gridLayout As New JS_GridLayout
        With gridLayout
            .GridID = "DBA3"
            .GridView = dgvList
            ' The saved layout is applied only on the first build; OK passes True so a reload only
            ' re-adds the date columns.
            If _IsDayCol = False Then .Layout()
        End With

        ' Columns start one day early, so a start on the 1st also gets a column for the previous
        ' month's last day.
        ExpDate = DateAdd(DateInterval.Day, -1, cldDate1.DateTime)
        gridLayout.DateColAdd(ExpDate, cldDate2.DateTime, False, DevExpress.Data.UnboundColumnType.String, 0, "Q", -1, -1, True)
    End Sub

    Public Sub ShowOption()
        ' Outer-click closing is off during the toggle and turned back on afterwards.
        flpOption.Options.CloseOnOuterClick = False
        If flpOption.IsPopupOpen = True Then
            flpOption.HidePopup()
        Else
            flpOption.ShowPopup()
        End If

        flpOption.Options.CloseOnOuterClick = True
    End Sub

    ''' <summary>
    ''' Called after Grid, so the bound table's columns meet the date columns already added.
    ''' </summary>
    Private Sub DataLoad()
        Dim tblData As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spDBA_HRM3"
            .SqlParaClear()
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@OutputName", JS_OutputName)
            tblData = .ReturnDataTable()
        End With
        dgcList.DataSource = tblData
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' DateDiff counts day boundaries: from the 1st to the 31st gives 30 and passes, so at most
        ' 31 days inclusive are allowed.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) >= 31 Then
            JS_Funs.JS_ShowAlert(Me.ParentForm, "Khoảng cách Từ ngày - Đến ngày tối đa: 31 ngày.", "Thông báo . . .")
            Exit Sub
        End If
        Grid(True)
        DataLoad()
        flpOption.HidePopup()
    End Sub

    Private Sub cldDate2_DateTimeChanged(sender As Object, e As EventArgs) Handles cldDate2.DateTimeChanged
        ' Pulls Date1 back when Date2 is moved before it, so the range never reverses.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then cldDate1.DateTime = cldDate2.DateTime
    End Sub

    Private Sub CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If e.Cell.Column Is Nothing Then Exit Sub
        If e.Cell.RowHandle < 0 Then Exit Sub
        ' Only date columns are painted, meaning those whose names begin with "20".
        If e.Cell.Column.Name.ToString.StartsWith("20") Then
            Dim objRow As DataRow = dgvList.GetDataRow(e.RowHandle)
            Dim ExpID As String = objRow("TransID")

            ' A cell is coloured when its value equals the row's own TransID. SN cells are
            ' goldenrod. HD and LG cells are tomato in the ExpDate column and steel blue in other
            ' columns.
            Select Case objRow("TransID")
                Case "SN"
                    If objRow(e.Column.Name).Equals(ExpID) Then
                        e.Cell.Appearance.BackColor = Color.Goldenrod
                        e.Cell.Appearance.BackColor2 = Color.Goldenrod
                    End If

                Case "HD", "LG"
                    If objRow(e.Column.Name).Equals(ExpID) Then
                        If JS_Date2Col(ExpDate).Equals(e.Cell.Column.Name) = True Then
                            e.Cell.Appearance.BackColor = Color.Tomato
                            e.Cell.Appearance.BackColor2 = Color.Tomato
                        Else
                            e.Cell.Appearance.BackColor = Color.SteelBlue
                            e.Cell.Appearance.BackColor2 = Color.SteelBlue
                        End If
                    End If
            End Select
        End If
    End Sub

End Class
