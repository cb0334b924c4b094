' Handles the right-click menus of the order form's two grids and routes a background worker's job
' back onto the form's thread. Order-list menu items are shown or hidden by the parent checkbox,
' then send a print parameter set, built from the selected row, to the matching SM_Print, List or
' AP_Menu call. Item-grid menu items open item windows or checks for the clicked row. Option
' Compare Text makes the Tag comparisons below ignore case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL

Partial Public Class SM_frmOrder
    Inherits JS_Form

#Region "dgv"
    'Grid
    Private Sub dgvList_PopupMenuShowed(ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles dgvList.PopupMenuShowed
        ' SOCL is always hidden; with chkIsParent checked only SM65 of the listed tags shows,
        ' otherwise the other listed tags show, and unlisted tags keep their visibility.
        For Each ctrl As JS_DXMenuItem In DirectCast(e.Menu, DXSubMenuItem).Items
            Select Case ctrl.Tag
                Case "SOCL"
                    ctrl.Visible = False
                Case "SM61", "SM62", "SM63", "SM64", "SM66", "SM67", "SM68", "SM72"
                    ctrl.Visible = Not chkIsParent.Checked
                Case "SM65"
                    ctrl.Visible = chkIsParent.Checked
            End Select
        Next
    End Sub

    Private Sub dgvList_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.MenuClick
        ' A negative row index means no data row was clicked, so the handler exits before
        ' GetDataRow.
        If sender.RowIndex < 0 Then Exit Sub
        Dim R As DataRow
        R = dgvList.GetDataRow(sender.RowIndex)


        ' One parameter set serves every case; BranchID and SOID come from the clicked order row,
        ' Date1 from the order date field.
        Dim para As New JS_ParaFR
        With para
            .ReportID = sender.Tag
            .SessionID = JS_NewID()
            .PeriodID = JS_PeriodID
            .Date1 = cldOrderDate.DateTime
            .Date2 = JS_EndDate
            .BranchID = R.Item("BranchID")

            .SOID = R.Item("OrderID")

            .MPID = "%"
            .MOID = "%"

            .iData = ePeriod.dPrint
            .iFilter = eFilter.dFolder
            .iReport = 1
            .iReturn = Frw.vPrintMenu
            .IsChecked = False
            .IsBranch = False
            .IsReturn = False
            .CanPrt = MenuAllow.IsPrt

            ' For example, this gives "<form caption>: <OrderID>".
            .OptionText = Me.Text & ": " & .SOID
        End With

        ' Tags with no case here, such as SM64 and SM68, do nothing.
        Select Case sender.Tag
            Case "SM61"
                SM_Print.SOtrial(para)
            Case "SM62"
                SM_Print.SO1Impl(para)
            Case "SM67"
                SM_Print.SO2Impl(para)
            Case "SM63"
                SM_Print.SODev(para)
            Case "SM65"
                SM_Print.SOMaster(para)
            Case "SM66"
                SM_Print.SOClosed(para)
            Case "SM72"
                SM_Print.SOlists(para)

            Case "SMMP"
                List.ListCalcMP()

            ' These menus reuse para but override ModuleID, MenuID and the filter before handing
            ' it to FR_Call.
            Case "MM81", "MM82", "MM88", "MM89"
                With para
                    .ModuleID = "MM"
                    .MenuID = sender.Tag
                    .iReport = 1
                    .iFilter = eFilter.dAll
                End With
                AP_Menu.FR_Call(para)
        End Select
    End Sub


    Private Sub dgbItem_MenuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgbItem.MenuClick
        If sender.RowIndex < 0 Then Exit Sub
        Select Case sender.Tag
            Case "MNS"
                Dim Norm As New AP_clsNormStatus
                With Norm
                    .TransID = "SO"
                    .MRowID = txtMRowID.Text
                    .ItemData = List.ItemData
                    .iNormCheck()
                End With
            Case "MNO"
                Dim MN As New JS_MenuAllow
                With MN
                    .MenuID = "MN"
                    ' Item, color and size IDs are joined with "|", e.g. "A1|RED|M".
                    .EntryID = dgbItem.GetRowCellValue(sender.RowIndex, "ItemID") & "|" & dgbItem.GetRowCellValue(sender.RowIndex, "ColorID") & "|" & dgbItem.GetRowCellValue(sender.RowIndex, "SizeID")
                End With
                AP_Menu.MenuMdi(MN)
            Case "CLIPR"
                Dim CL As New CL_clsItemList
                With CL
                    .PropPrint(dgbItem.GetRowCellValue(sender.RowIndex, "ItemID"))
                End With
            Case "CLI"
                Dim Menu As New JS_MenuAllow
                With Menu
                    .MenuID = "CLI" '....Hien thanh phan cung cap
                    .EntryID = dgbItem.GetRowCellValue(sender.RowIndex, "ItemID")
                End With
                AP_Menu.MenuMdi(Menu)
        End Select
    End Sub
#End Region

#Region "Procedures"
    ''' <summary>
    ''' DoWork handler; the work is pushed back to the UI thread by CallEntrySet.
    ''' </summary>
    Private Sub RunWorkerStart(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        CallEntrySet()
    End Sub

    Public Delegate Sub CallProcBack()

    ''' <summary>
    ''' Invoke re-enters this method on the UI thread, where InvokeRequired is false, so
    ''' ListEntrySet always runs there while the worker thread waits for it.
    ''' </summary>
    Private Sub CallEntrySet()
        If Me.InvokeRequired Then
            Dim cp As New CallProcBack(AddressOf CallEntrySet)
            Me.Invoke(cp)
        Else
            Me.List.ListEntrySet()
        End If
    End Sub


#End Region

End Class
