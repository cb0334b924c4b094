' Fills the order form's lookup editors, list grid and header combos from shared data tables, and
' sets the list's starting filter. The object, item, color, size and abc loaders bind search
' editors to filtered or copied tables. While IsShowed is False, each loader also subscribes
' itself to its editors' AftRefresh events, so a refresh reruns the same load. FindBarLoad applies
' a default filter and runs it. Thrilldown can then replace that filter with one passed in through
' MenuAllow, and it clears those values once it has used them.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class SM_frmOrder
    Inherits Libs.JS_Form

    Private Sub Object_DataLoad()
        ' In VB, As New on a multi-variable Dim creates a separate CL_slkObjectList for each of
        ' the five names, so every editor gets its own list object.
        Dim objectList, debtObjList, staffList, deliverList, receiverList As New CL_slkObjectList
        Dim srcObject As JS_SearchX = TryCast(Me.dgvCom.Columns("ReceiverID").ColumnEdit, JS_SearchX)
        objectList.Search = Me.slkObjectID
        ' Only rows whose IsCustomer flag is True become choices, so the flag column must hold a
        ' non-null Boolean in every row.
        objectList.DataSet(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsCustomer")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))
        debtObjList.Search = Me.slkDebtObjID
        debtObjList.DataSet(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsCustomer")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))
        staffList.Search = Me.slkStaffID
        ' Staff and deliverer choices are both drawn from rows flagged IsEmployee.
        staffList.DataSet(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsEmployee")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))
        deliverList.Search = Me.slkDeliverID
        deliverList.DataSet(JS_dtObject.AsEnumerable.Where(Function(row) row.Field(Of Boolean)("IsEmployee")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))
        receiverList.SearchX = srcObject
        ' The receiver editor inside the dgvCom grid gets every row that is not a department, so
        ' customers and employees both appear there.
        receiverList.DataSet(JS_dtObject.AsEnumerable.Where(Function(row) Not row.Field(Of Boolean)("IsDepartment")).Select(Function(row) row).JS_Linq2Table(JS_dtObject))

        ' Subscribing only before the form is shown keeps later reloads from stacking extra
        ' handlers. Any one of the five AftRefresh events rebuilds all five lists, because they
        ' share this one handler.
        If Not IsShowed Then
            AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
            AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
            AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
            AddHandler slkDeliverID.AftRefresh, AddressOf Object_DataLoad
            AddHandler srcObject.AftRefresh, AddressOf Object_DataLoad
        End If
    End Sub

    Private Sub Item_DataLoad()
        Dim cboItemID As JS_SearchX = TryCast(Me.dgbItem.Columns("ItemID").ColumnEdit, JS_SearchX)
        Dim itemList As New CL_slkItemList

        itemList.SearchX = cboItemID
        ' DataTable.Copy gives the editor its own table, so filtering or editing it leaves the
        ' shared JS_dtItem untouched.
        itemList.DataSet(JS_dtItem.Copy())

        If Not IsShowed Then
            AddHandler cboItemID.AftRefresh, AddressOf Item_DataLoad
        End If
    End Sub
    Private Sub Color_DataLoad()
        Dim cboColorID As JS_SearchX = TryCast(Me.dgbItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim colorList As New CL_slkItemColor

        colorList.SearchX = cboColorID
        colorList.DataSet(JS_dtColor.Copy())

        If Not IsShowed Then
            AddHandler cboColorID.AftRefresh, AddressOf Color_DataLoad
        End If
    End Sub
    Private Sub Size_DataLoad()
        Dim cboSizeID As JS_SearchX = TryCast(Me.dgbItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim sizeList As New CL_slkItemSize

        sizeList.SearchX = cboSizeID
        sizeList.DataSet(JS_dtSize.Copy())

        If Not IsShowed Then
            AddHandler cboSizeID.AftRefresh, AddressOf Size_DataLoad
        End If
    End Sub
    Private Sub Abc_DataLoad()
        Dim cboAbcID As JS_SearchX = TryCast(Me.dgbItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim abcList As New CL_slkItemAbc

        abcList.SearchX = cboAbcID
        abcList.DataSet(JS_dtAbc.Copy())

        If Not IsShowed Then
            AddHandler cboAbcID.AftRefresh, AddressOf Abc_DataLoad
        End If
    End Sub

    Private Sub GridList()
        With Me.dgcList
            .Dock = DockStyle.Fill
        End With

        Dim cls As New JS_GridLayout
        With cls
            ' The menu ID is used as the grid key before Layout runs, so the stored layout applied
            ' is the one for this menu.
            .GridID = MyBase.MenuAllow.MenuID
            .GridView = Me.dgvList
            .Layout()
        End With

        With Me.dgvList
            .ViewCaption = "ĐƠN HÀNG"
            .IsCustomSelection = True
            ' With the IsOnlyQty setting on, both amount columns are hidden and the list shows
            ' quantities only.
            If AP_Shared.DefaultSM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim find As New JS_Find
        ' iLoad 1 lists orders dated today, 2 lists orders whose PeriodID is Like the current
        ' period, and any other value lists rows with iClosed = 0.
        Select Case List.Trans.iLoad
            Case 1 : With find : .DataField = "OrderDate" : .DataFunc = "=" : .DataValue = JS_CurrentDate : End With
            Case 2 : With find : .DataField = "PeriodID" : .DataFunc = "Like" : .DataValue = JS_PeriodID : End With
            Case Else : With find : .DataField = "iClosed" : .DataFunc = "=" : .DataValue = 0 : End With
        End Select
        With JS_FindBar1
            .DockPanel = DockPanel1
            .IsLockNoneFind = True
            ' The default filter is added before FindLoad and Find, so the first search already
            ' includes it.
            .FindDefaultAdd(find)
            .FindLoad(MyBase.MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub Thrilldown()
        ' Drill-down is skipped when iStatus is above 1.
        If MyBase.iStatus > 1 Then Exit Sub
        ' A drill-down needs either a non-empty EntryID or a nonzero ParaFR.iReport.
        If MyBase.MenuAllow.EntryID.Equals("") AndAlso MyBase.MenuAllow.ParaFR.iReport = 0 Then Exit Sub

        With JS_FindBar1
            Dim find As New JS_Find
            If MyBase.MenuAllow.ParaFR.iReport = 0 Then
                With find : .DataField = "OrderID" : .DataFunc = "Like" : .DataValue = MyBase.MenuAllow.EntryID : End With
            Else
                ' In report mode the field name comes from ParaFR.EntryID, the operator from
                ' OptionText and the value from iReport. For example, a field "X", an operator "="
                ' and an iReport of 5 give the filter X = 5.
                With find : .DataField = MyBase.MenuAllow.ParaFR.EntryID : .DataFunc = MyBase.MenuAllow.ParaFR.OptionText : .DataValue = MyBase.MenuAllow.ParaFR.iReport : End With
            End If
            ' Clearing first stops the FindBarLoad default from being combined with the drill-down
            ' filter.
            .FindDefaultClear()
            .FindDefaultAdd(find)
            .DefaultFind()
        End With

        ' Resetting both values stops a later call from applying the same drill-down again.
        MyBase.MenuAllow.EntryID = ""
        MyBase.MenuAllow.ParaFR.iReport = 0
    End Sub
    Private Sub ComboLoad()
        With New AD_cmbBranchList
            .MenuID = MyBase.MenuAllow.MenuID
            .Combo = Me.cmbBranchID
            .IsAllow = True
            .iMRP = 1
            ' The branch, payment and port combos load only rows with IsLocked=0.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbPaymentList
            .Combo = Me.cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbForgList
            .Combo = Me.cmbOrglID
            ' This combo is filled from a copy of the shared JS_dtOrgl table instead of through a
            ' Where query.
            .DataSet(JS_dtOrgl.Copy())
        End With
        With New CL_cmbPortList
            .Combo = Me.cmbDevPortID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' The same system list class fills three combos, and each instance is restricted by its
        ' own FilterID.
        With New AP_cmbSystemList
            .Combo = Me.cmbiSOType
            .FilterID = "iSOType"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = Me.cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        With New AP_cmbSystemList
            .Combo = Me.cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

        ' CalcSM and Frw take the menu ID as their TransID before Frw loads its data.
        CalcSM.TransID = MyBase.MenuAllow.MenuID
        Frw.TransID = MyBase.MenuAllow.MenuID
        Frw.DataLoad()
    End Sub

End Class
