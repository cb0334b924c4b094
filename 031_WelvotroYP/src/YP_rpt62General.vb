''' <summary>
''' A report form: the user picks a department, a machine category, a work date and a shift, and the
''' form looks up the matching daily plan. It then runs a stored procedure that fills a temporary
''' table named after the current output name, and shows the result as a report, a grid or a pivot.
''' Me_Load calls IniGrid and then wires the print bar buttons to Print with modes 1, 2 and 3. Print
''' must call BefPrint, GetPlanID, then RunSP in that order, because RunSP sends the MRowID that
''' GetPlanID leaves in Plan.Daily.
''' </summary>
Public Class YP_rpt62General
    Private Property Setup As New YP_clsSetup
    Private Property Plan As New YP_clsDailySche
    Private Property ListData As New DataTable
    Public Property ParaFR As New Welvotro.Libs.JS_ParaFR

    Private Sub IniGrid()
        Setup.DataGet()
        Me.dgcList.Dock = DockStyle.Fill
        Dim ccBand As New Welvotro.Libs.JS_BandLayout
        With ccBand
            .GridID = "YP621"
            .BandGrid = Me.dgbList
            .Layout()
        End With
        ' Columns are generated from the data only when the saved band layout produced none, so an
        ' existing layout is kept.
        Me.dgbList.OptionsBehavior.AutoPopulateColumns = IIf(Me.dgbList.Columns.Count <= 0, True, False)
        Me.dgbList.OptionsBehavior.ReadOnly = True

        'Set Dữ liệu mặc định
        Dim cls1 As New Welvotro.CL.CL_slkDepartList
        ' The lookup gets a copy of the shared department table, so changes made through it leave
        ' the shared table untouched.
        With cls1
            .IsAllow = False
            .Search = slkDepartID
            .DataSet(Libs.JS_Common.JS_dtDepart.Copy)
        End With
        Me.slkDepartID.Text = Setup.DepartID
        Me.slkDepartID.Properties.AllowMouseWheel = False
        Dim cls6 As New Welvotro.CL.EM_slkMacCate
        With cls6
            .Search = slkMacCateID
            .Where = " WHERE ((IsLocked=0) AND (IsCap=1))"
            .DataLoad()
        End With
        Me.slkMacCateID.Text = Setup.MacCateID
        Me.slkMacCateID.Properties.AllowMouseWheel = False

        Me.cldWorkDate.DateTime = Today()

    End Sub

    Private Function BefPrint() As Boolean
        Dim iReturn As Boolean = False
        Welvotro.Libs.JS_Common.JS_ErrorPro.Clear()
        ' Or, unlike OrElse, runs both validations, so both controls are checked even when the
        ' first one fails.
        If Welvotro.Libs.JS_Funs.JS_ErrorValidate(Me.slkMacCateID) Or Welvotro.Libs.JS_Funs.JS_ErrorValidate(Me.slkDepartID) Then Return False
        ' Only the shift codes "1N" and "2D" are accepted; an unset value fails this check too.
        If Not {"1N", "2D"}.Contains(CStr(Me.optShift.EditValue)) Then
            Welvotro.Libs.JS_Common.JS_ErrorPro.SetError(Me.optShift, "Anh/Chị chưa chọn ca SX")
            Return False
        End If
        Return True
    End Function

    Private Function GetPlanID() As Boolean
        With Plan.Daily
            ' MenuID must be at least three characters long, or Substring throws.
            .TransID = Me.MenuAllow.MenuID.Substring(0, 3)
            .DepartID = Me.slkDepartID.Text
            .MacCateID = Me.slkMacCateID.Text
            ' CDate throws if the date text cannot be parsed.
            .WorkDate = CDate(Me.cldWorkDate.Text)
            .ShiftCode = CStr(Me.optShift.EditValue)
            .DataGet()
            ' An empty MRowID means no plan matches the chosen values, and Print then stops
            ' without a message.
            If .MRowID.Equals("") Then Return False Else Return True
        End With

    End Function

    Private Sub Print(ByVal iReturn As Byte)
        If Not BefPrint() Then Exit Sub
        If Not GetPlanID() Then Exit Sub
        With ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID
            .DepartID = Me.slkDepartID.Text
            .ObjGrpID = Me.slkMacCateID.Text
            .Date1 = Me.cldWorkDate.DateTime
            .Date2 = Me.cldWorkDate.DateTime
            ' IsReturn is true only for the grid mode (2).
            .IsReturn = (iReturn = 2)
            .CanPrt = Me.MenuAllow.IsPrt
            .iData = 0
            .OptionText = ""
        End With
        ' A failed procedure run stops here, before anything is displayed.
        If Not RunSP() Then Exit Sub
        Select Case iReturn
            Case 2
                DataLoad()
                Me.tabGrid.SelectedTabPage = page1
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the criteria visible.
                If Me.dgbList.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            Case 3
                Dim cls1 As New Welvotro.FR.FR_clsPivot
                With cls1
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, e.g. "AB_frmX" becomes
                    ' "AB_rptX".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")
                    .Date1 = ParaFR.Date1
                    .Date2 = ParaFR.Date2
                    ' This is the same table that RunSP fills for this output name.
                    .PivotStr = "SELECT * FROM [z" & Welvotro.Libs.JS_Common.JS_OutputName & "_YP_tmp62General2]"
                End With
                Welvotro.FR.FR_MenuFR.PivotShow(cls1)
            Case Else
                Welvotro.FR.FR_MenuFR.ReportShow(ParaFR)
        End Select

    End Sub

    Private Sub DataLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlParaClear()
            ' Reads the table filled by the last RunSP call, sorted by stage, order and item.
            .SqlText = "SELECT * FROM [z" & Welvotro.Libs.JS_Common.JS_OutputName & "_YP_tmp62General2] ORDER BY StageID, OrderID, ItemID"
            ListData = .ReturnDataTable()
        End With
        Me.dgcList.DataSource = ListData
        Me.dgbList.ExpandAllGroups()
    End Sub

    Public Function RunSP() As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_rpt62General"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", Me.MenuAllow.MenuID)
            .SqlParaAdd("@MRowID", Plan.Daily.MRowID)
            .SqlParaAdd("@OutputName", Welvotro.Libs.JS_Common.JS_OutputName)
            ' Returns the execution result, which Print uses to decide whether to continue.
            Return .ExecNonTrans
        End With
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        ' The handlers are attached once, after IniGrid has set up the controls.
        AddHandler JS_PrintBar1.ClickPrint, AddressOf ClickPrint
        AddHandler JS_PrintBar1.ClickGrid, AddressOf ClickGrid
        AddHandler JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub
    Private Sub ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(1)
    End Sub
    Private Sub ClickGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(2)
    End Sub
    Private Sub ClickPivot(ByVal sender As Object, ByVal e As System.EventArgs)
        Print(3)
    End Sub

End Class
