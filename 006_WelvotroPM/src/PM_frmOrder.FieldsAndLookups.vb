' Fills the order form's grid editors and header combos, lays out the order list grid, and applies
' its default and drill-down filters. IniCached runs every lookup loader. Most search-editor
' loaders also subscribe themselves to their editor's AftRefresh event, but only while IsShowed is
' false, so a later refresh reloads the data without adding another handler. FindBarLoad picks a
' default filter from List.Trans.iLoad and runs it on JS_FindBar1. Thrilldown swaps the default
' filters for an entry or report filter passed in through MenuAllow, then clears those values.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Layout
Imports Welvotro.AP.AP_clsFramework
Imports Welvotro.AP.AP_iColor
Imports Welvotro.CL.Cls_Store
Imports Welvotro.Libs.JS_App
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_cNumber
Imports Welvotro.Libs.JS_CL
Imports Welvotro.Libs.JS_SEC
Imports Welvotro.Libs.JS_Message
Imports Welvotro.CL.Cls_System
Imports Welvotro.Libs.JS_Data
Imports System.Data.SqlClient
Imports Welvotro.Libs.JS_File
Imports Welvotro.SS.SS_frmKPI
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.FR.FR_clsStyles
Imports Welvotro.FR.FR_frmReports

Partial Public Class PM_frmOrder
    Inherits Libs.JS_Form

#Region "Declarations"
    ''' <summary>
    ''' List.Trans.iLoad decides the default filter in FindBarLoad, and Frw is loaded per menu in
    ''' ComboLoad.
    ''' </summary>
    Private Property List As New PM_clsOrder
    Private Property Calc As New PM_Calc(True)
    Private Property iColor As New AP.AP_iColor
    Private Property Frw As New AP.AP_clsFramework
#End Region
#Region "Method"
    ''' <summary>
    ''' Signal_DataLoad queries through DataLoad with a Where clause; the other loaders bind from
    ''' in-memory tables.
    ''' </summary>
    Private Sub IniCached()
        Object_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()
        UM_DataLoad()
        Store_DataLoad()
        Vat_DataLoad()
        Signal_DataLoad()
        Proj_DataLoad()
    End Sub
    Private Sub Object_DataLoad()
        Dim cDebt = New CL.CL_slkObjectList
        Dim cDebtM = New CL.CL_slkObjectList
        Dim cStaffX = New CL.CL_slkObjectList
        ' Vendor rows go to both the object and the debt-object search editors, and employee rows
        ' go to the staff editor.
        Dim lCustom As EnumerableRowCollection(Of DataRow) = From row In JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row
        Dim lDebtX As EnumerableRowCollection(Of DataRow) = From row In JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row
        ' Each editor gets its own table, built by JS_Linq2Table from the filtered rows and
        ' JS_dtObject.
        With cDebt : .Search = slkObjectID : .DataSet(JS_Linq2Table(lCustom, JS_dtObject)) : End With
        With cDebtM : .Search = slkDebtObjID : .DataSet(JS_Linq2Table(lCustom, JS_dtObject)) : End With
        With cStaffX : .Search = slkStaffID : .DataSet(JS_Linq2Table(lDebtX, JS_dtObject)) : End With
        'Add events
        If IsShowed Then Exit Sub
        ' A refresh on any of the three editors reruns this method, which rebinds all three.
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
    End Sub
    Private Sub Item_DataLoad()
        Dim cItem = New CL.CL_slkItemList
        Dim slk = TryCast(dgbItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
        ' Binding a DataTable copy keeps this editor's rows separate from the shared JS_dtItem.
        With cItem : .SearchX = slk : .DataSet(JS_dtItem.Copy) : End With
        'Add events
        If IsShowed Then Exit Sub
        AddHandler slk.AftRefresh, AddressOf Item_DataLoad
    End Sub
    Private Sub Color_DataLoad()
        Dim slk = TryCast(dgbItem.Columns("ColorID").ColumnEdit, Libs.JS_SearchX)
        Dim cColor = New CL.CL_slkItemColor
        With cColor : .SearchX = slk : .DataSet(JS_dtColor.Copy) : End With
        'Add events
        If IsShowed Then Exit Sub
        AddHandler slk.AftRefresh, AddressOf Color_DataLoad
    End Sub
    Private Sub Size_DataLoad()
        Dim slk = TryCast(dgbItem.Columns("SizeID").ColumnEdit, Libs.JS_SearchX)
        Dim cSize = New CL.CL_slkItemSize
        With cSize : .SearchX = slk : .DataSet(JS_dtSize.Copy) : End With
        'Add events
        If IsShowed Then Exit Sub
        AddHandler slk.AftRefresh, AddressOf Size_DataLoad
    End Sub
    Private Sub Abc_DataLoad()
        Dim slk = TryCast(dgbItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
        Dim cAbc = New CL.CL_slkItemAbc
        With cAbc : .SearchX = slk : .DataSet(JS_dtAbc.Copy) : End With
        'Add events
        If IsShowed Then Exit Sub
        AddHandler slk.AftRefresh, AddressOf Abc_DataLoad
    End Sub
    Private Sub UM_DataLoad()
        ' The unit, store and VAT combos register no refresh handler, so they change only when
        ' their loader is called again.
        Dim cUM As Libs.JS_ComboX = TryCast(dgbItem.Columns("UMID").ColumnEdit, Libs.JS_ComboX)
        Dim cUnit = New CL.CL_cmbItemUM
        With cUnit : .ComboX = cUM : .DataSet(JS_dtUnit.Copy) : End With
    End Sub
    Private Sub Store_DataLoad()
        Dim cStore = New CL.CL_cmbStoreList
        Dim cStoreX As Libs.JS_ComboX = TryCast(dgbItem.Columns("StoreID").ColumnEdit, Libs.JS_ComboX)
        ' Only stores whose iStore byte is 0, 1, 6, 8 or 9 are kept. For example, a row with
        ' iStore 6 is listed and one with 2 is dropped. The Byte widens to Integer for Contains.
        Dim lStore As EnumerableRowCollection(Of DataRow) = From row As DataRow In JS_dtStore Where (New Integer() {0, 1, 6, 8, 9}.Contains(row.Field(Of Byte)("iStore"))) Select row
        With cStore : .IsAllow = False : .ComboX = cStoreX : .DataSet(JS_Linq2Table(lStore, JS_dtStore)) : End With
    End Sub
    Private Sub Vat_DataLoad()
        Dim cVatX As Libs.JS_ComboX = TryCast(dgbItem.Columns("VatID").ColumnEdit, Libs.JS_ComboX)
        Dim cVat = New CL.CL_cmbVatList
        ' Only VAT rows with IsOutput False are offered.
        Dim lVat As EnumerableRowCollection(Of DataRow) = From row As DataRow In JS_dtVat Where (row.Field(Of Boolean)("IsOutput") = False) Select row
        With cVat : .ComboX = cVatX : .DataSet(JS_Linq2Table(lVat, JS_dtVat)) : End With
    End Sub
    Private Sub Signal_DataLoad()
        ' The signal combo belongs to the tax grid (dgbTax), not the item grid.
        Dim cSignalX As Libs.JS_ComboX = TryCast(dgbTax.Columns("SignalID").ColumnEdit, Libs.JS_ComboX)
        Dim cSignal = New CL.CL_cmbSignal
        With cSignal : .ComboX = cSignalX
            ' Locked signals are excluded in the database query itself.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
    End Sub
    Private Sub Proj_DataLoad()
        ' The project editor also sits in the tax grid.
        Dim slk As Libs.JS_SearchX = TryCast(dgbTax.Columns("ProjID").ColumnEdit, Libs.JS_SearchX)
        Dim cProj = New CL.CL_slkProjList
        With cProj : .SearchX = slk : .DataSet(JS_dtProj.Copy) : End With
        'Add events
        If IsShowed Then Exit Sub
        AddHandler slk.AftRefresh, AddressOf Proj_DataLoad
    End Sub
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        ' The saved grid layout is keyed by the menu's MenuID.
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList : .Layout()
        End With
        With dgvList
            .IsCustomSelection = True
            ' In quantity-only mode the two amount columns are hidden after the layout is applied.
            If AP.AP_Shared.DefaultPM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With
    End Sub
    Private Sub FindBarLoad()
        Dim nFind = New Libs.JS_Find
        ' With iLoad 1 the list shows orders dated today, and with 2 it shows the current period
        ' by a Like match. Any other value shows rows where iClosed equals 0.
        Select Case List.Trans.iLoad
            Case 1 : With nFind : .DataField = "OrderDate" : .DataFunc = "=" : .DataValue = JS_CurrentDate : End With
            Case 2 : With nFind : .DataField = "PeriodID" : .DataFunc = "Like" : .DataValue = JS_PeriodID : End With
            Case Else : With nFind : .DataField = "iClosed" : .DataFunc = "=" : .DataValue = 0 : End With
        End Select
        'Load
        With JS_FindBar1
            .DockPanel = DockPanel1 'For show Filters
            .FindDefaultAdd(nFind) 'Default Finds for Linq 
            ' FindLoad loads the menu's saved finds, and Find then runs the query at once.
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    Private Sub Thrilldown()
        ' Drill-down is skipped when iStatus is above 1.
        If iStatus > 1 Then Exit Sub
        ' With no entry ID and no report number, the default list from FindBarLoad stays as it is.
        If MenuAllow.EntryID.Equals("") AndAlso MenuAllow.ParaFR.iReport = 0 Then Exit Sub
        Dim nFind = New Libs.JS_Find
        If MenuAllow.ParaFR.iReport = 0 Then
            With nFind : .DataField = "OrderID" : .DataFunc = "Like" : .DataValue = MenuAllow.EntryID : End With
        Else
            ' For a report call, ParaFR supplies the field name (EntryID), the operator
            ' (OptionText) and the value (iReport).
            With nFind : .DataField = MenuAllow.ParaFR.EntryID : .DataFunc = MenuAllow.ParaFR.OptionText : .DataValue = MenuAllow.ParaFR.iReport : End With
        End If

        'Load
        With JS_FindBar1 : .FindDefaultClear() : .FindDefaultAdd(nFind) : .DefaultFind() : End With
        'Clear share
        MenuAllow.EntryID = "" : MenuAllow.ParaFR.iReport = 0
    End Sub
    Private Sub ComboLoad()
        Frw.TransID = MenuAllow.MenuID : Frw.DataLoad()
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            ' IsAllow and iMRP are set only for the branch list; it uses the menu's MenuID and,
            ' like the payment list, drops locked rows in its query.
            .IsAllow = True : .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL.CL_cmbPaymentList
            .Combo = cmbPaymentID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With
        With New CL.CL_cmbForgList : .Combo = cmbOrglID : .DataSet(JS_dtOrgl.Copy) : End With
        'System
        With New CL.AP_cmbSystemList : .Combo = cmbiApp : .FilterID = "iApp" : .DataLoad() : End With
        With New CL.AP_cmbSystemList : .Combo = cmbiClosed : .FilterID = "iClosed" : .DataLoad() : End With
    End Sub
#End Region
End Class
