' Looks up one identity code entered by the user, showing its details in one grid and its
' import/export history in another. Loading lays out both grids and reads the user's setup.
' Pressing Enter runs the info query, then the history query, and binds the history only if that
' query succeeds. Double-clicking a history row opens its source document, and printing sends a
' label built from the setup.
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports DevExpress.XtraGrid.Views.Grid

Public Class IM_rpt78Details

    Private Property List As New Welvotro.SS.SS_clsIdentityList()
    Private Property Setup As New Welvotro.SS.SS_clsSetup()

    ''' <summary>
    ''' Filled by TransGet, then bound to the history grid by the Enter handler.
    ''' </summary>
    Private Property DataDetail As New DataTable()

#Region "Grid"
    Private Sub IniGrid()
        '**Thong tin
        Dim BandLay As New Libs.JS_BandLayout()
        With BandLay
            ' The "1" and "2" suffixes give the two grids on this menu separate layout IDs.
            .GridID = MenuAllow.MenuID & "1"
            .BandGrid = dgbInfo
            .Layout()
        End With
        With dgbInfo
            ' Columns are generated from the data source only when the layout left the view empty;
            ' otherwise only existing columns are shown.
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbInfo.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsView.ShowViewCaption = True
            .ViewCaption = "Thông tin mã định danh"
        End With
        dgcGrid.Dock = DockStyle.Fill

        Dim BandLay2 As New Libs.JS_BandLayout()
        With BandLay2
            .GridID = MenuAllow.MenuID & "2"
            .BandGrid = dgbGrid
            .Layout()
        End With
        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(dgbGrid.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
            .OptionsView.ShowViewCaption = True
            .ViewCaption = "Lịch sử nhập xuất"
        End With

        ' Loaded here because printing later reads LabelPrtID from this setup.
        Setup.UserID = JS_LoginID
        Setup.DataGet()

    End Sub

    Private Sub IdentityGet()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityList_Info"
            .SqlParaClear()
            .SqlParaAdd("@IdentityID", txtIdentityID.Text)
            Dim dt = .ReturnDataTable()
            ' The info grid is rebound on every lookup, even if the history query then fails.
            dgcInfo.DataSource = dt
        End With
    End Sub

    Private Function TransGet() As Boolean
        Dim bRes As Boolean = False

        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt78Details"
                .SqlParaClear()
                .SqlParaAdd("@IdentityID", txtIdentityID.Text)
                .SqlParaAdd("@OutputName", JS_OutputName)
                ' On failure DataDetail keeps its earlier rows, but the grid is unbound.
                DataDetail = .ReturnDataTable()
            End With
            bRes = True

        Catch ex As Exception
            dgcGrid.DataSource = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return bRes
    End Function

#End Region


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        btnPrint.Enabled = MenuAllow.IsPrt
    End Sub

    Private Sub txtIdentityID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdentityID.KeyDown
        ' KeyData includes modifiers, so Shift+Enter does not trigger a lookup.
        If e.KeyData <> Keys.Enter Then Exit Sub

        If JS_ErrorValidate(txtIdentityID, "") Then Exit Sub

        IdentityGet()

        ' TransGet reports any error, clears the history grid and returns False.
        If TransGet() = False Then Exit Sub

        dgcGrid.DataSource = DataDetail
        dgbGrid.ExpandAllGroups()

    End Sub

    Private Sub dgbGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Only double clicks proceed; a negative handle means a group row in the grouped history,
        ' which has no document.
        If e.Clicks <= 1 Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub

        Dim mnuAlow As New Libs.JS_MenuAllow()
        With mnuAlow
            ' TransID picks the menu to open and DocumentID the entry within it.
            .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
            .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
        End With

        AP.AP_Menu.MenuMdi(mnuAlow)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Printing needs a looked-up identity with at least one info row.
        If dgbInfo.RowCount <= 0 Then Exit Sub

        Dim ParaFR As New Libs.JS_ParaFR()
        With ParaFR
            .ReportID = "SSB"
            .iReport = 1
            .iReturn = 1
            .ReportRowID = Setup.LabelPrtID
            .EntryID = txtIdentityID.Text
        End With
        List.Print(ParaFR)
    End Sub

End Class
