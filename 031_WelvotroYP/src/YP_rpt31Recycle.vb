' A report form that turns the filter pickers' choices into ParaFR, runs the YP_rpt31Recycle
' stored procedure, and shows the result as a grid, a pivot or a printed report. Load configures
' each picker's list and filter, sets up the grid, and wires three print-bar buttons to Print with
' modes 1, 2 and 3. Print checks every picker through DataSave, fills ParaFR, and only then calls
' RunSP, which reads its parameters from ParaFR alone. The pivot query names a table built from
' JS_OutputName, the same value RunSP sends as @OutputName.
Imports Welvotro.Libs
Public Class YP_rpt31Recycle
    Private Property DataRpt As New DataTable
    Public Property ParaFR As New JS_ParaFR

#Region "Form controls"
#End Region

#Region "Form methods"
    Private Sub IniGrid()
        Me.dgcGrid.Dock = DockStyle.Fill
        With New JS_BandLayout
            .GridID = Me.MenuAllow.MenuID
            .BandGrid = Me.dgbGrid
            .Layout()
        End With
        With Me.dgbGrid.OptionsBehavior
            ' Columns are generated from the bound data only when Layout left the view with no
            ' columns; otherwise the columns from Layout are kept.
            .AutoPopulateColumns = IIf(Me.dgbGrid.Columns.Count <= 0, True, False)
            .ReadOnly = True
        End With
    End Sub
    Private Sub Print(ByVal iReturn As Byte)
        ' Each picker must accept its input. The first failure leaves Print before ParaFR or the
        ' data change.
        If Not Me.AP_DepartListed1.DataSave Then Exit Sub
        If Not Me.AP_CateListed1.DataSave Then Exit Sub
        If Not Me.AP_Model1.DataSave Then Exit Sub
        If Not Me.AP_ProdLine1.DataSave Then Exit Sub
        If Not Me.AP_MacListed1.DataSave Then Exit Sub
        If Not Me.AP_ItemListed1.DataSave Then Exit Sub
        With Me.ParaFR
            .MenuID = Me.MenuAllow.MenuID
            .ReportID = Me.MenuAllow.MenuID

            .Date1 = Me.AP_PeriodDate1.Date1
            .Date2 = Me.AP_PeriodDate1.Date2
            .BranchID = ""
            .DepartID = Me.AP_DepartListed1.Text
            .ObjGrpID = Me.AP_CateListed1.Text

            ' ParaFR fields are reused under other names: model goes to AccountID, product line to
            ' ItemGrpID, machine to ObjectID and shift to EntryID. RunSP reads them back by these
            ' names, so both places must change together.
            .AccountID = Me.AP_Model1.Text
            .ItemGrpID = Me.AP_ProdLine1.Text
            .ObjectID = Me.AP_MacListed1.Text

            .EntryID = CStr(Me.optShift.EditValue)

            .ItemID = Me.AP_ItemListed1.Text
            ' Only grid mode sends True. For example, ClickGrid calls Print(2), which sets
            ' IsReturn True and passes it as @IsReturn, while modes 1 and 3 pass False.
            .IsReturn = (iReturn = 2)

            .CanPrt = Me.MenuAllow.IsPrt
            .iData = CByte(0)
            ' The picker texts are joined in picker order with no separator added.
            .OptionText = Me.AP_DepartListed1.TextSelected & Me.AP_CateListed1.TextSelected & Me.AP_Model1.TextSelected & Me.AP_ProdLine1.TextSelected & Me.AP_MacListed1.TextSelected & Me.AP_ItemListed1.TextSelected

        End With

        Me.DataRpt = New DataTable
        If Not Me.RunSP Then Exit Sub

        Select Case iReturn
            Case 2
                Me.dgcGrid.DataSource = Me.DataRpt
                Me.dgbGrid.ExpandAllGroups()
                Me.tabGrid.SelectedTabPage = Me.pageGrid
                ' The filter panel auto-hides only when rows came back, so an empty result leaves
                ' the filters open for another try.
                If Me.dgbGrid.RowCount > 0 Then Me.DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide

            Case 3
                Dim Pivot As New FR.FR_clsPivot
                With Pivot
                    .MenuID = Me.MenuAllow.MenuID
                    .PivotTitle = Me.Text
                    ' The pivot file name comes from the form name, with "_frm" replaced by
                    ' "_rpt".
                    .PivotFile = Replace(Me.Name, "_frm", "_rpt")

                    .Date1 = Me.ParaFR.Date1
                    .Date2 = Me.ParaFR.Date2
                    .PivotStr = "SELECT * FROM [z" & JS_Common.JS_OutputName & "_YP_tmp31Recycle]"
                End With
                FR.FR_MenuFR.PivotShow(Pivot)

            Case Else
                ' Mode 1, and any other value, hands ParaFR to ReportShow. The table that RunSP
                ' returned is not passed on.
                FR.FR_MenuFR.ReportShow(Me.ParaFR)

        End Select

    End Sub
    Public Function RunSP() As Boolean
        Dim Result As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_rpt31Recycle"
                .SqlParaClear()

                .SqlParaAdd("@SessionID", Me.ParaFR.SessionID)
                .SqlParaAdd("@WorkDate", Me.ParaFR.Date2)
                .SqlParaAdd("@DepartID", Me.ParaFR.DepartID)
                .SqlParaAdd("@MacCateID", Me.ParaFR.ObjGrpID)
                .SqlParaAdd("@ModelID", Me.ParaFR.AccountID)
                .SqlParaAdd("@ProdLineID", Me.ParaFR.ItemGrpID)
                .SqlParaAdd("@MachineID", Me.ParaFR.ObjectID)
                .SqlParaAdd("@ShiftCode", Me.ParaFR.EntryID)
                .SqlParaAdd("@ItemID", Me.ParaFR.ItemID)
                .SqlParaAdd("@IsReturn", Me.ParaFR.IsReturn)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                Me.DataRpt = .ReturnDataTable
            End With
            If Me.DataRpt IsNot Nothing Then Result = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Result
    End Function
#End Region

#Region "EVEN"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With Me.AP_DepartListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID

            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
            .Listed.Except = "(IsLocked=0)"

        End With

        With Me.AP_CateListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID

            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0)"

        End With

        With Me.AP_Model1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID

            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "(M.IsLocked=0)"

        End With

        With Me.AP_ProdLine1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID

            .Listed.ListID = "EMG"
            .Listed.FilterID = "EMG"
            .Listed.Except = "(IsLocked=0)"
        End With

        With Me.AP_MacListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID

            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            .Listed.Except = "((IsLocked=0) AND (IsCap=1))"
        End With

        With Me.AP_ItemListed1
            .Listed.SessionID = Me.ParaFR.SessionID
            .Listed.MenuID = Me.MenuAllow.MenuID

            .Listed.ListID = "CLI"
            .Listed.FilterID = "CLI"
            .Listed.Except = "(iItem IN (7,8))"
        End With

        Me.AP_PeriodDate1.DataLoad()
        ' Set after DataLoad so today's date overrides whatever end date DataLoad put in place.
        Me.AP_PeriodDate1.Date2 = Today
        Me.IniGrid()

        ' Handlers are attached here rather than with Handles, so each button click routes to
        ' Print with its own mode number.
        AddHandler Me.JS_PrintBar1.ClickPrint, AddressOf ClickPrint

        AddHandler Me.JS_PrintBar1.ClickGrid, AddressOf ClickGrid

        AddHandler Me.JS_PrintBar1.ClickPivot, AddressOf ClickPivot
    End Sub

    Private Sub ClickPrint(sender As Object, e As EventArgs)
        Me.Print(1)
    End Sub
    Private Sub ClickGrid(sender As Object, e As EventArgs)
        Me.Print(2)
    End Sub
    Private Sub ClickPivot(sender As Object, e As EventArgs)
        Me.Print(3)
    End Sub
#End Region

    Private Sub dgbGrid_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgbGrid.CustomDrawCell
        If e.Column Is Nothing Then Exit Sub
        ' Negative row handles, such as group rows, are skipped, so only data cells of QtyUM1 are
        ' tinted. Setting BackColor2 equal to BackColor gives a flat fill.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName

            Case "QtyUM1"
                e.Appearance.BackColor = Color.LightGoldenrodYellow
                e.Appearance.BackColor2 = Color.LightGoldenrodYellow

        End Select
    End Sub
End Class
