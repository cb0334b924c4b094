' Fills the product form's lookups and header combos, sets up the list grid and the find bar, and
' binds the header and detail controls to the binding sources held by List. Each grid lookup
' loader subscribes itself to its editor's AftRefresh event, but only while IsShowed is False, so
' a reload fired after the form is shown reuses the existing subscription and does not add a
' second one. DataFind loads the list and points both the list grid and the action bar at
' List.ListBind, and DataBind binds the header controls to that same source, so the header fields
' track the grid's current row. DetailLoad does nothing until IsShowed is True. It then loads the
' detail sets, binds the detail controls once, attaches the four detail grids and resets both
' calculators.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports Welvotro.CL
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraPivotGrid

Partial Public Class OM_frmProduct
    Inherits JS_Form

#Region "Local Function"
    ''' <summary>
    ''' Builds two item lookups from the shared JS_dtItem table. Rows with iItem equal to 9 go to
    ''' the FItemID editor of dgvItemS, and rows with iItem equal to 0 go to the FItemID editor of
    ''' dgvItemV. Each filtered query is turned into a table by JS_Linq2Table, with JS_dtItem passed
    ''' as the second argument.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim slkFItem As New CL_slkItemList
        Dim slkSItem As New CL_slkItemList
        ' The ColumnEdit of each FItemID column must be a JS_SearchX, or CType throws an
        ' InvalidCastException.
        Dim slkFItemCols As JS_SearchX = CType(dgvItemS.Columns("FItemID").ColumnEdit, JS_SearchX)
        Dim slkSItemCols As JS_SearchX = CType(dgvItemV.Columns("FItemID").ColumnEdit, JS_SearchX)

        With slkFItem
            .SearchX = slkFItemCols

            ' Field(Of Byte) requires iItem to be stored as Byte and not null, or the query throws
            ' when it is enumerated.
            Dim ListF = From row In JS_dtItem Where row.Field(Of Byte)("iItem") = 9 Select row
            .DataSet(JS_Linq2Table(ListF, JS_dtItem))
        End With

        With slkSItem
            .SearchX = slkSItemCols

            Dim ListS = From row In JS_dtItem Where row.Field(Of Byte)("iItem") = 0 Select row
            .DataSet(JS_Linq2Table(ListS, JS_dtItem))
        End With


        ' The first call, made before the form is shown, attaches the handlers. When AftRefresh
        ' later re-runs this method with IsShowed True, it rebuilds both lookups and exits here,
        ' so no duplicate handler is added.
        If IsShowed Then Exit Sub
        AddHandler slkFItemCols.AftRefresh, AddressOf Item_DataLoad
        AddHandler slkSItemCols.AftRefresh, AddressOf Item_DataLoad

    End Sub
    ''' <summary>
    ''' Gives the FColorID editor of dgvItemS a copy of JS_dtColor, so changes inside the lookup's
    ''' table do not reach the shared table. The refresh handler is attached only before the form is
    ''' shown, as in Item_DataLoad.
    ''' </summary>
    Private Sub Color_DataLoad()
        Dim cmbItemCol As New CL_slkItemColor
        Dim cmbItemColCols As JS_SearchX = CType(dgvItemS.Columns("FColorID").ColumnEdit, JS_SearchX)

        With cmbItemCol
            .SearchX = cmbItemColCols
            .DataSet(JS_dtColor.Copy)
        End With
        If IsShowed Then Exit Sub
        AddHandler cmbItemColCols.AftRefresh, AddressOf Color_DataLoad
    End Sub
    ''' <summary>
    ''' Works the same way as Color_DataLoad, but uses the FSizeID column of dgvItemS and a copy of
    ''' JS_dtSize.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim cmbItemCol As New CL_slkItemSize
        Dim cmbItemColCols As JS_SearchX = CType(dgvItemS.Columns("FSizeID").ColumnEdit, JS_SearchX)

        With cmbItemCol
            .SearchX = cmbItemColCols
            .DataSet(JS_dtSize.Copy)
        End With

        If IsShowed Then Exit Sub
        AddHandler cmbItemColCols.AftRefresh, AddressOf Size_DataLoad
    End Sub
    ''' <summary>
    ''' The AbcID columns of two grids, dgvItemF and dgvItemS, each get their own lookup and their
    ''' own copy of JS_dtAbc. Both editors' AftRefresh events re-run this method, which then
    ''' rebuilds both lookups.
    ''' </summary>
    Private Sub Abc_DataLoad()
        Dim slkFAbc As New CL_slkItemAbc
        Dim slkSAbc As New CL_slkItemAbc
        Dim slkFAbcCols As JS_SearchX = CType(dgvItemF.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim slkSAbcCols As JS_SearchX = CType(dgvItemS.Columns("AbcID").ColumnEdit, JS_SearchX)

        With slkFAbc
            .SearchX = slkFAbcCols
            .DataSet(JS_dtAbc.Copy)
        End With

        With slkSAbc
            .SearchX = slkSAbcCols
            .DataSet(JS_dtAbc.Copy)
        End With

        If IsShowed Then Exit Sub
        AddHandler slkFAbcCols.AftRefresh, AddressOf Abc_DataLoad
        AddHandler slkSAbcCols.AftRefresh, AddressOf Abc_DataLoad

    End Sub
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        ' The saved column layout is looked up by the menu ID, so every form opened from the same
        ' menu shares one layout for dgvList.
        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        ' Checkbox row selection lets the user tick several list rows at once, with a select-all
        ' box in the column header.
        With dgvList
            .OptionsSelection.MultiSelect = True
            .OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
            .OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End With
    End Sub
    ''' <summary>
    ''' Picks the default search condition from List.Trans.iLoad. With 1, the search is DocumentDate
    ''' equal to JS_CurrentDate. With 2, it is PeriodID Like JS_PeriodID. With any other value, it
    ''' is IsNoneVat = 1 together with iHadOV &lt;= 1.
    ''' </summary>
    Private Sub FindBarLoad()
        Dim _find As New JS_Find
        Dim _chkIsPurNoneVat As New JS_Find

        With _find
            Select Case List.Trans.iLoad
                Case 1
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate

                Case 2
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                Case Else

                    .DataField = "IsNoneVat"
                    .DataFunc = "="
                    .DataValue = 1

                    With _chkIsPurNoneVat
                        .DataField = "iHadOV"
                        .DataFunc = "<="
                        .DataValue = 1
                    End With
            End Select
        End With

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(_find)
            .FindDefaultAdd(_chkIsPurNoneVat)
            ' This fixed clause limits every search to rows whose G.TransID equals the menu ID, on
            ' top of the default conditions.
            .Except = "(G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            ' FindLoad comes after the defaults and the exception clause are set, and Find runs
            ' the first search at once. The panel is then auto-hidden, so the results are shown
            ' without the find panel covering them.
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub
    ''' <summary>
    ''' Opens the document named in MenuAllow.EntryID. It does nothing when EntryID is empty or
    ''' iStatus is above 1.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub
        Dim _find As New JS_Find

        With _find
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        ' Clearing the defaults first makes the DocumentID condition the only default condition,
        ' so the date, period or flag filters from FindBarLoad are dropped. The value is passed to
        ' Like as given, without added wildcards.
        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(_find)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID makes the request one-shot: a second call stops at the first guard.
        MenuAllow.EntryID = ""
    End Sub
    Private Sub ComboLoad()
        ' Frw needs its TransID before DataLoad, because the load is keyed by the menu.
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        With New AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbItemIEMode
            .Combo = cmbIEModeID
            .Where = " WHERE ((I.IsLocked=0) AND (I.iIEMode=1) AND (I.TransID='" & MenuAllow.MenuID & "'))"
            .DataLoad()
        End With

        With New CL_cmbPMStage
            .Combo = cmbStageID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        With New CL_cmbAccountList
            ' The debt account combo gets accounts whose iAccount is 2 or 3, the VAT combo gets
            ' iAccount 4, and the expense combo gets account IDs that start with "627". Each list
            ' is built from the shared JS_dtAcct.
            Dim _list = From row In JS_dtAcct Where {2, 3}.Contains(row.Field(Of Byte)("iAccount")) Select row
            .Combo = cmbDebtAcctID
            .DataSet(JS_Linq2Table(_list, JS_dtAcct))
        End With

        With New CL_cmbAccountList
            Dim _list = From row In JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row
            .Combo = cmbVatAcctID
            .DataSet(JS_Linq2Table(_list, JS_dtAcct))
        End With

        With New CL_cmbAccountList
            Dim _list = From row In JS_dtAcct Where row.Field(Of String)("AccountID").StartsWith("627") Select row
            .Combo = cmbExpAcctID
            .DataSet(JS_Linq2Table(_list, JS_dtAcct))
        End With

        With New CL_slkProjList
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy)
        End With

        With New CL_slkJobList
            ' Only job rows whose IsProduct column is True reach slkJobID.
            Dim _list = From row In JS_dtJob Where row.Field(Of Boolean)("IsProduct") Select row
            .Search = slkJobID
            .DataSet(JS_Linq2Table(_list, JS_dtJob))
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

        With New CL_slkTruckList
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        ' RowRemove(2) runs after DataLoad, because the entry it removes has to be loaded first.
        With New AP_cmbSystemList
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
            .RowRemove(2)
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
    End Sub
    ''' <summary>
    ''' Binds every header control to List.ListBind with formatting enabled, so values are converted
    ''' between the column types and the control properties. This method has no guard against a
    ''' second call, and adding a second binding for the same control property throws an
    ''' ArgumentException, so it must run once per form.
    ''' </summary>
    Private Sub DataBind()
        With txtMRowID
            .DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        End With
        With txtDocumentID
            .DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        End With
        With cldDocumentDate
            .DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        End With
        With cldEntryTime
            .DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        End With
        With cldDebtDate
            .DataBindings.Add(New Binding("DateTime", List.ListBind, "DebtDate", True))
        End With
        With cmbBranchID
            .DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        End With
        With slkObjectID
            .DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        End With
        With cmbIEModeID
            .DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        End With
        With cmbStageID
            .DataBindings.Add(New Binding("Text", List.ListBind, "StageID", True))
        End With
        With cmbDebtAcctID
            .DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))
        End With
        With cmbVatAcctID
            .DataBindings.Add(New Binding("Text", List.ListBind, "VatAcctID", True))
        End With
        With cmbExpAcctID
            .DataBindings.Add(New Binding("Text", List.ListBind, "ExpAcctID", True))
        End With
        With cmbPaymentID
            .DataBindings.Add(New Binding("Text", List.ListBind, "PaymentID", True))
        End With
        With slkProjID
            .DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        End With
        With slkJobID
            .DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        End With
        With slkCostID
            .DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))
        End With
        With txtMemo1
            .DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        End With
        With txtMemo2
            .DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        End With
        With cmbiData
            .DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        End With
        With cmbiApp
            .DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        End With
        With cmbiClosed
            .DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        End With
        With chkIsWrap
            .DataBindings.Add(New Binding("Checked", List.ListBind, "IsWrap", True))
        End With
        With chkIsNoneCost
            .DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneCost", True))
        End With
        With chkIsNoneVat
            .DataBindings.Add(New Binding("Checked", List.ListBind, "IsNoneVat", True))
        End With
        ' The check box is bound to the iHadOV column, the same column FindBarLoad filters with <=
        ' 1.
        With chkIsHadOV
            .DataBindings.Add(New Binding("Checked", List.ListBind, "iHadOV", True))
        End With
        With slkDevTruckID
            .DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        End With
        With txtDevShipper
            .DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        End With
        With txtDevReceiver
            .DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        End With
        With txtDevDriver
            .DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        End With
        With txtDevAddr
            .DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        End With
        With txtDevWeigh
            .DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
        End With
        With txtInvForm
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvForm", True))
        End With
        With txtInvSeri
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        End With
        With txtInvNo
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))
        End With
        With cldInvDate
            .DataBindings.Add(New Binding("DateTime", List.ListBind, "InvDate", True))
        End With
        With txtInvName
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvName", True))
        End With
        With txtInvAddr
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvAddr", True))
        End With
        With txtInvCode
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvCode", True))
        End With
        With txtInvBuyer
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvBuyer", True))
        End With
        With txtInvMode
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvMode", True))
        End With
        With txtInvRemark
            .DataBindings.Add(New Binding("Text", List.ListBind, "InvRemark", True))
        End With
    End Sub
    ''' <summary>
    ''' Reloads List with the given WHERE text. It then assigns List.ListBind again to the grid and
    ''' the action bar, so both show the reloaded rows and share one current position with the
    ''' header bindings.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        List.ListLoad(where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Binds the detail text and number controls to three sources. The F controls use ItemFBind,
    ''' the S controls use ItemSBind and read its FItemID column, and the M controls use ItemMBind.
    ''' </summary>
    Private Sub ItemBind()
        ' If txtFItemID already has a binding, all the controls here are taken to be bound, and
        ' the method returns. This guard is what makes repeated DetailLoad calls safe.
        If txtFItemID.DataBindings.Count > 0 Then Exit Sub
        With txtFItemID
            .DataBindings.Add(New Binding("Text", List.ItemFBind, "FItemID", True))
        End With
        With txtFUMID1
            .DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID1", True))
        End With
        With txtFUMID2
            .DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID2", True))
        End With
        With txtFUMID3
            .DataBindings.Add(New Binding("Text", List.ItemFBind, "UMID3", True))
        End With
        With nudFFactor1
            .DataBindings.Add(New Binding("Value", List.ItemFBind, "Factor1", True))
        End With

        With txtSItemID
            .DataBindings.Add(New Binding("Text", List.ItemSBind, "FItemID", True))
        End With
        With txtSUMID1
            .DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID1", True))
        End With
        With txtSUMID2
            .DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID2", True))
        End With
        With txtSUMID3
            .DataBindings.Add(New Binding("Text", List.ItemSBind, "UMID3", True))
        End With
        With nudSFactor1
            .DataBindings.Add(New Binding("Value", List.ItemSBind, "Factor1", True))
        End With

        With txtMItemID
            .DataBindings.Add(New Binding("Text", List.ItemMBind, "MItemID", True))
        End With
        With txtMUMID1
            .DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID1", True))
        End With
        With txtMUMID2
            .DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID2", True))
        End With
        With txtMUMID3
            .DataBindings.Add(New Binding("Text", List.ItemMBind, "UMID3", True))
        End With
        With nudMFactor1
            .DataBindings.Add(New Binding("Value", List.ItemMBind, "Factor1", True))
        End With
    End Sub

    ''' <summary>
    ''' IsTemp is passed unchanged to ItemFLoad and ItemMLoad. No ItemS or ItemV load is called
    ''' here, yet all four detail grids get their sources.
    ''' </summary>
    Private Sub DetailLoad(ByVal IsTemp As Boolean)
        If Not IsShowed Then Exit Sub

        List.ItemFLoad(IsTemp)
        List.ItemMLoad(IsTemp)

        ' Binding happens after the loads, so the controls attach to the filled sources.
        ' ItemBind's guard keeps later calls from adding bindings twice.
        ItemBind()

        dgcItemF.DataSource = List.ItemFBind
        dgcItemS.DataSource = List.ItemSBind
        dgcItemV.DataSource = List.ItemVBind
        dgcItemM.DataSource = List.ItemMBind


        ' Both calculators are reset to not-calculating after the grids are attached, and CalcMS
        ' is given "QtyUM3" as its QtyUM3 setting.
        CalcF.IsCalculating = False
        '================Calculating
        CalcMS.IsCalculating = False
        CalcMS.QtyUM3 = "QtyUM3"
    End Sub

#End Region

End Class
