' Fills the delivery form's lookup editors, list grid, find bar and combos from session-wide
' tables and database queries. Object_DataLoad and the five grid-column loaders each bind a fresh
' list helper to an editor. Only before the form is shown, each loader also hooks the editor's
' AftRefresh event back to itself, so a refresh rebinds that editor. GridList and FindBarLoad
' shape the document list and run its first search, and Thrilldown replaces that search with one
' document when an entry ID is waiting. ComboLoad fills the header combos and hands the menu ID to
' CalcSM and Frw.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.EV
Imports Welvotro.Libs
Imports Welvotro.SS
Partial Public Class SM_frmDelivery
    Inherits Welvotro.Libs.JS_Form

#Region "Form Load - Display"
    Private Sub Object_DataLoad()
        ' TryCast yields Nothing if the ReceiverID column editor is not a JS_SearchX, so that
        ' column must use one for the SearchX binding and the AddHandler below to work.
        Dim cboReceiverID As JS_SearchX = TryCast(dgvCom.Columns("ReceiverID").ColumnEdit, JS_SearchX)
        ' The first object list made in a session loads JS_dtObject, which the queries below read.
        Dim oObject As New CL_slkObjectList

        ' These three queries are deferred LINQ, so they read JS_dtObject only when JS_Linq2Table
        ' enumerates them. Each flag column needs a non-null value, since Field(Of Boolean) cannot
        ' return DBNull. Receivers keeps every non-department row, so a customer or employee that
        ' is not a department also appears among the receivers.
        Dim Customers = From row As DataRow In JS_dtObject
                    Where row.Field(Of Boolean)("IsCustomer")
                    Select row
        Dim Employees = From row As DataRow In JS_dtObject
                    Where row.Field(Of Boolean)("IsEmployee")
                    Select row
        Dim Receivers = From row As DataRow In JS_dtObject
                    Where Not row.Field(Of Boolean)("IsDepartment")
                    Select row

        With New CL_slkObjectList
            .Search = slkObjectID
            ' Customers feeds both this search and the debt-object search below, and Employees
            ' likewise feeds both the staff and deliverer searches.
            .DataSet(Customers.JS_Linq2Table(JS_dtObject))
        End With
        With New CL_slkObjectList
            .Search = slkDebtObjID
            .DataSet(Customers.JS_Linq2Table(JS_dtObject))
        End With
        With New CL_slkObjectList
            .Search = slkStaffID
            .DataSet(Employees.JS_Linq2Table(JS_dtObject))
        End With
        With New CL_slkObjectList
            .Search = slkDeliverID
            .DataSet(Employees.JS_Linq2Table(JS_dtObject))
        End With
        With New CL_slkObjectList
            .SearchX = cboReceiverID
            .DataSet(Receivers.JS_Linq2Table(JS_dtObject))
        End With

        ' AddHandler is reached only while IsShowed is False. Once it is True, a refresh that
        ' re-runs this method rebinds all five editors without attaching a second handler.
        If IsShowed Then Exit Sub

        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDeliverID.AftRefresh, AddressOf Object_DataLoad
        AddHandler cboReceiverID.AftRefresh, AddressOf Object_DataLoad
    End Sub
    Private Sub Local_DataLoad()
        Dim cboLocalID As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
        With New CL_slkLocalList
            .SearchX = cboLocalID
            ' DataTable.Copy gives the lookup its own table, so nothing done to the bound data
            ' reaches the shared JS_dtLocal. The item, color, size and ABC loaders follow the same
            ' pattern, including the IsShowed guard before AddHandler.
            .DataSet(JS_dtLocal.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler cboLocalID.AftRefresh, AddressOf Local_DataLoad
    End Sub
    Private Sub Item_DataLoad()
        Dim cboItemID As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        With New CL_slkItemList
            .SearchX = cboItemID
            .DataSet(JS_dtItem.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler cboItemID.AftRefresh, AddressOf Item_DataLoad
    End Sub
    Private Sub Color_DataLoad()
        Dim cboColorID As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        With New CL_slkItemColor
            .SearchX = cboColorID
            .DataSet(JS_dtColor.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler cboColorID.AftRefresh, AddressOf Color_DataLoad
    End Sub
    Private Sub Size_DataLoad()
        Dim cboSizeID As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        With New CL_slkItemSize
            .SearchX = cboSizeID
            .DataSet(JS_dtSize.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler cboSizeID.AftRefresh, AddressOf Size_DataLoad
    End Sub
    Private Sub Abc_DataLoad()
        Dim cboAbcID As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        With New CL_slkItemAbc
            .SearchX = cboAbcID
            .DataSet(JS_dtAbc.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler cboAbcID.AftRefresh, AddressOf Abc_DataLoad
    End Sub
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New JS_GridLayout
            ' The grid layout is looked up by the menu ID before the view settings below are
            ' applied.
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With
        With dgvList
            .IsCustomSelection = True
            ' With quantity-only mode on, both amount columns are hidden from the list.
            If DefaultSM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim AND1 As New JS_Find
        Dim AND2 As New JS_Find
        Dim AND3 As New JS_Find
        ' Only the Case Else branch fills AND2 and AND3, yet all three are added to the find bar
        ' in every case. For example, iLoad = 2 gives the single condition PeriodID Like
        ' JS_PeriodID, while iLoad = 0 or 3 gives IsNoneVat = 1, iHadSV <= 1 and iClosed = 0.
        Select Case List.Trans.iLoad
            Case 1 ' Theo ngày
                With AND1
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2 ' Theo kỳ
                With AND1
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else ' Chưa xuất kho
                With AND1
                    .DataField = "IsNoneVat"
                    .DataFunc = "="
                    .DataValue = 1
                End With
                With AND2
                    .DataField = "iHadSV"
                    .DataFunc = "<="
                    .DataValue = 1
                End With
                With AND3
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select
        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(AND1)
            .FindDefaultAdd(AND2)
            .FindDefaultAdd(AND3)
            ' Except ties every search to this menu's transactions; for a MenuID of SM01 it reads
            ' (G.TransID='SM01').
            .Except = " (G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            ' Find runs the first search at once, before the dock panel is set to auto-hide.
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub Thrilldown()
        ' This skips the jump when there is no EntryID, or when iStatus is past View.
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > JS_Status.View Then Exit Sub
        Dim AND1 As New JS_Find
        With AND1
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With
        With JS_FindBar1
            ' Clearing the defaults drops the date, period or open-document conditions added in
            ' FindBarLoad, so only the DocumentID condition is used.
            .FindDefaultClear()
            .FindDefaultAdd(AND1)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' EntryID is emptied after the search, so a later call exits at the first check instead of
        ' jumping to the same document again.
        MenuAllow.EntryID = ""
    End Sub
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbAccountList
            .Combo = cmbDebtAcctID
            ' Debt accounts are rows whose iAccount is 2 or 3, minus IDs starting with 3387. For
            ' example, 33871 is dropped even with iAccount 3, while 3311 with iAccount 2 stays.
            ' The iAccount column must hold Byte values for Field(Of Byte).
            .DataSet((From row As DataRow In JS_dtAcct
                      Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) _
                            AndAlso Not row.Field(Of String)("AccountID").StartsWith("3387")
                      Select row).JS_Linq2Table(JS_dtAcct))
        End With
        With New CL_cmbAccountList
            .Combo = cmbVatAcctID
            .DataSet((From row As DataRow In JS_dtAcct
                      Where row.Field(Of Byte)("iAccount") = 4
                      Select row).JS_Linq2Table(JS_dtAcct))
        End With
        With New CL_cmbAccountList
            .Combo = cmbCostAcctID
            .DataSet((From row As DataRow In JS_dtAcct
                      Where row.Field(Of String)("AccountID").StartsWith("64")
                      Select row).JS_Linq2Table(JS_dtAcct))
        End With
        ' Project, job and cost searches get copies of session tables. The payment, nation and
        ' truck lists below are instead filled by DataLoad with an IsLocked=0 filter, and the
        ' truck filter names its column through the T alias.
        With New CL_slkProjList
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy)
        End With
        With New CL_slkJobList
            .Search = slkJobID
            .DataSet(JS_dtJob.Copy)
        End With
        With New CL_slkCostList
            .Search = slkCostID
            .DataSet(JS_dtCost.Copy)
        End With
        With New CL_cmbPaymentList
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbNationList
            .Combo = cmbCusNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL_slkTruckList
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With
        With New CL_cmbForgList
            .Combo = cmbOrglID
            .DataSet(JS_dtOrgl.Copy)
        End With
        ' The three system-list combos differ only in the FilterID they pass: iData, iApp or
        ' iClosed.
        With New AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With
        With New AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        ' CalcSM and Frw both take the menu ID as TransID, and Frw receives it before its DataLoad
        ' call.
        CalcSM.TransID = MenuAllow.MenuID

        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()
    End Sub
#End Region
End Class
