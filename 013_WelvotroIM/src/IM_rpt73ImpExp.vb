' Collects filter choices from a set of picker controls, runs a stored procedure with them, and
' shows the rows as an on-screen grid, a pivot view or a printed report. Load sets up every picker
' with the session and menu ID and a list/filter code, then wires the print bar's four events.
' ClickBef can stop a run when no filter is narrowed. The Print, Grid and Pivot buttons all go
' through Print, which fills ParaFR and calls RunSP before picking the output. A double-click on a
' grid row opens that row's document.
Option Compare Text
#Region " Imports  "
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.FR
Imports Welvotro.AP.AP_Menu
Imports Welvotro.AP.Func
Imports Welvotro.FR.FR_MenuFR
Imports Welvotro.FR.FR_clsPivot
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Message
Imports Welvotro.Libs.JS_Functions
Imports Welvotro.Libs.JS_Object_Function
#End Region
Public Class IM_rpt73ImpExp
#Region " Data Member  "
    ''' <summary>
    ''' Holds the procedure's result rows. Print replaces it before each run, and only grid mode
    ''' binds it to the grid.
    ''' </summary>
    Private Property DataDetail As New DataTable
    ''' <summary>
    ''' Shared with RunSP and Load. Print fills most fields before RunSP reads them. SessionID is
    ''' read here but never assigned in this class.
    ''' </summary>
    Public Property ParaFR As New JS_ParaFR
#End Region
#Region " IniGrid  "
    ''' <summary>
    ''' Applies the band layout stored under the menu ID. Columns are auto-built only when that
    ''' layout created none, so a saved layout takes priority.
    ''' </summary>
    Private Sub IniGrid()
        dgcGrid.Dock = DockStyle.Fill
        Dim b As New JS_BandLayout
        With b
            .GridID = MenuAllow.MenuID
            .BandGrid = dgbGrid
            .Layout()
        End With

        With dgbGrid
            .OptionsBehavior.AutoPopulateColumns = IIf(.Columns.Count <= 0, True, False)
            .OptionsBehavior.ReadOnly = True
        End With
        AP_DateTime1.Date1 = JS_CurrentDate
        AP_DateTime1.Date2 = AP_SvrDate()
    End Sub
#End Region
#Region " Print  "
    ''' <summary>
    ''' _iReturn picks the output: 2 is the grid, 3 is the pivot, and 1 or any other value is the
    ''' report. Each picker must pass DataSave, in this order, and the first failure ends the run
    ''' with nothing shown.
    ''' </summary>
    Private Sub Print(ByVal _iReturn As Byte)
        If Not AP_Branch1.DataSave Then Exit Sub
        If Not AP_TransListed.DataSave Then Exit Sub
        If Not AP_ObjList1.DataSave Then Exit Sub
        If Not AP_StoreListed1.DataSave Then Exit Sub
        If Not AP_Local1.DataSave Then Exit Sub
        If Not AP_ItemGrpListed1.DataSave Then Exit Sub
        If Not AP_ItemListed1.DataSave Then Exit Sub
        If Not AP_UserListed1.DataSave Then Exit Sub
        If Not AP_SOListed1.DataSave Then Exit Sub
        With ParaFR
            .ModuleID = "IM"
            .MenuID = MenuAllow.MenuID
            .ReportID = MenuAllow.MenuID
            .Date1 = AP_DateTime1.Date1
            .Date2 = AP_DateTime1.Date2
            .BranchID = AP_Branch1.Text
            .TransID = AP_TransListed.Text
            .ObjectID = AP_ObjList1.Text
            .StoreID = AP_StoreListed1.Text
            .LocalID = AP_Local1.Text
            .ItemGrpID = AP_ItemGrpListed1.Text
            .ItemID = AP_ItemListed1.Text
            .CreatorID = AP_UserListed1.Text
            .SOID = AP_SOListed1.Text
            ' Colour and size are fixed to "%", the same value ClickBef treats as an unnarrowed
            ' filter.
            .ColorID = "%"
            .SizeID = "%"
            .IsChecked = chkIsAway.Checked
            .IsBranch = AP_Branch1.IsBranch
            ' Only grid mode sets this to True. RunSP sends it as @IsReturn, so the report and
            ' pivot runs send False.
            .IsReturn = (_iReturn = 2)
            .CanPrt = MenuAllow.IsPrt
            ' The captions of the selected values are joined in the same order the pickers are
            ' checked above.
            .OptionText = AP_Branch1.TextSelected + AP_TransListed.TextSelected + AP_ObjList1.TextSelected + AP_StoreListed1.TextSelected + AP_Local1.TextSelected + AP_ItemGrpListed1.TextSelected + AP_ItemListed1.TextSelected + AP_UserListed1.TextSelected + AP_SOListed1.TextSelected
        End With

        ' If RunSP fails with an exception, this empty table is left behind instead of the
        ' previous run's rows.
        DataDetail = New DataTable
        If Not RunSP() Then Exit Sub
        Select Case _iReturn
            Case 2
                dgcGrid.DataSource = DataDetail
                dgbGrid.ExpandAllGroups()
                tabGrid.SelectedTabPage = pageGrid
                ' The filter panel auto-hides only when the run returned rows, so an empty result
                ' keeps the filters in view.
                If dgbGrid.RowCount > 0 Then DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim cls As New FR_clsPivot
                With cls
                    .MenuID = MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' Derives the pivot file from the form name. For example, a form named
                    ' "IM_frm73ImpExp" gives "IM_rpt73ImpExp".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' Reads the table named after JS_OutputName, the same name RunSP passes as
                    ' @OutputName. The pivot therefore sees the rows of the RunSP call just made.
                    .PivotStr = "SELECT * FROM [z" & JS_OutputName & "_IM_tmp73ImpExp]"
                End With
                PivotShow(cls)
            Case Else
                ReportShow(ParaFR)
        End Select
    End Sub
    ''' <summary>
    ''' Any exception is shown in a message box and yields False, so Print just stops.
    ''' </summary>
    Public Function RunSP() As Boolean
        ' Success only needs ReturnDataTable to return an object, so a table with no rows still
        ' counts as True.
        RunSP = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "IM_rpt73ImpExp"
                ' Clears the parameters before adding new ones, so each call sends just this list.
                ' BranchID, ColorID and SizeID from ParaFR are not among them.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", ParaFR.SessionID)
                .SqlParaAdd("@Date1", ParaFR.Date1)
                .SqlParaAdd("@Date2", ParaFR.Date2)
                .SqlParaAdd("@TransID", ParaFR.TransID)
                .SqlParaAdd("@ObjectID", ParaFR.ObjectID)
                .SqlParaAdd("@StoreID", ParaFR.StoreID)
                .SqlParaAdd("@LocalID", ParaFR.LocalID)
                .SqlParaAdd("@ItemGrpID", ParaFR.ItemGrpID)
                .SqlParaAdd("@ItemID", ParaFR.ItemID)
                .SqlParaAdd("@SOID", ParaFR.SOID)
                .SqlParaAdd("@IsAway", ParaFR.IsChecked)
                .SqlParaAdd("@IsReturn", ParaFR.IsReturn)
                .SqlParaAdd("@CreatorID", ParaFR.CreatorID)
                .SqlParaAdd("@OutputName", JS_OutputName)
                DataDetail = .ReturnDataTable
            End With
            If DataDetail IsNot Nothing Then RunSP = True
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region
#Region " Events   "
    ''' <summary>
    ''' Each picker gets the session, the menu ID and a matching ListID/FilterID code. Some pickers
    ''' also get an Except expression. The handlers are attached here, after IniGrid, with
    ''' AddHandler rather than Handles.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With AP_Branch1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_TransListed
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADT"
            .Listed.FilterID = "ADT"
            ' Except limits the picker's list to entries matching the expression, for example only
            ' those with IsInventory=1.
            .Listed.Except = "(IsInventory=1)"
        End With
        With AP_ObjList1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLO"
            .Listed.FilterID = "CLO"
            .Listed.Except = ""
        End With
        With AP_StoreListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLS"
            .Listed.FilterID = "CLS"
        End With
        With AP_Local1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLL"
            .Listed.FilterID = "CLL"
        End With
        With AP_ItemGrpListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIG"
            .Listed.FilterID = "CLIG"
        End With
        With AP_ItemListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
        End With
        With AP_UserListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADU"
            .Listed.FilterID = "ADU"
            .Listed.Except = "(IsLocked=0)"
        End With
        With AP_SOListed1
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "SO"
            .Listed.FilterID = "SO"
            .Listed.Except = "(IsParent=0)"
        End With
        IniGrid()
        AddHandler JS_PrintBar1.ClickBef, AddressOf ClickBef
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot

    End Sub
    ''' <summary>
    ''' If all eight filter pickers still hold "%", each one is marked with the alert text and the
    ''' sender's Tag is set to "Deny". The branch picker is not part of this test, so choosing only
    ''' a branch still ends in "Deny".
    ''' </summary>
    Private Sub ClickBef(ByVal sender As System.Object, ByVal e As System.EventArgs)
        JS_ErrorPro.Clear()
        If AP_ItemGrpListed1.Text.Equals("%") AndAlso AP_ItemListed1.Text.Equals("%") AndAlso AP_StoreListed1.Text.Equals("%") AndAlso AP_Local1.Text.Equals("%") AndAlso AP_TransListed.Text.Equals("%") AndAlso AP_ObjList1.Text.Equals("%") AndAlso AP_SOListed1.Text.Equals("%") AndAlso AP_UserListed1.Text.Equals("%") Then
            Dim strAlert As String = AP_ShowAlertPanel("ErrorPrt")
            AP_ItemGrpListed1.IsErrorValidate(strAlert)
            AP_ItemListed1.IsErrorValidate(strAlert)
            AP_StoreListed1.IsErrorValidate(strAlert)
            AP_Local1.IsErrorValidate(strAlert)
            AP_TransListed.IsErrorValidate(strAlert)
            AP_ObjList1.IsErrorValidate(strAlert)
            AP_SOListed1.IsErrorValidate(strAlert)
            AP_UserListed1.IsErrorValidate(strAlert)
            sender.Tag = "Deny"
        End If
    End Sub
    Private Sub ClickPrint(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub
    Private Sub dgbGrid_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgbGrid.RowCellClick
        ' Reacts only to double-clicks on data rows. RowHandle >= 0 leaves out group rows, which
        ' DevExpress gives negative handles.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            Dim menuAll As New JS_MenuAllow
            With menuAll
                ' The row's TransID is used as the menu to open, and DocumentID as the entry shown
                ' in it.
                .MenuID = dgbGrid.GetRowCellValue(e.RowHandle, "TransID")
                .EntryID = dgbGrid.GetRowCellValue(e.RowHandle, "DocumentID")
            End With
            MenuMdi(menuAll)
        End If
    End Sub

#End Region
End Class
