' Fills the lookup editors for the document header and for the item grid's columns, then sets up
' the list grid, the find bar, drill-down search, combos, button enabling and data binding for one
' stock movement form. Each column or editor loader copies a shared cached table into its lookup
' list, and registers itself on the editor's AftRefresh event only while the form is not yet
' shown. This means a later refresh rebuilds the list without adding the handler again. The header
' controls, the list grid and the action bar all read from List.ListBind, so they follow one
' current record. Option Compare Text makes the = and Like operators compare strings
' case-insensitively in this file.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports System.Data
Imports Welvotro.CL
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.SVR
Imports Welvotro.SS
Imports Welvotro.FR
Imports System.ComponentModel

Partial Public Class IM_frmMoveIT
    Inherits Welvotro.Libs.JS_Form


    ''' <summary>
    ''' Runs the six loaders first, because they give the item grid's column editors their data. It
    ''' then adds an extra glyph button to the IdentityID column editor. That editor must be a
    ''' RepositoryItemButtonEdit: TryCast returns Nothing otherwise, and the Buttons.Add call then
    ''' fails.
    ''' </summary>
    Private Sub Cache_Load()
        Call Object_DataLoad()
        Call Local_DataLoad()
        Call Item_DataLoad()
        Call Color_DataLoad()
        Call Size_DataLoad()
        Call Abc_DataLoad()

        Dim riIden As RepositoryItemButtonEdit = TryCast(dgvItem.Columns("IdentityID").ColumnEdit, RepositoryItemButtonEdit)
        Dim btnApply As EditorButton = New EditorButton()

        With btnApply
            .Tag = "BA"
            .Kind = ButtonPredefines.Glyph
            .ImageOptions.Image = My.Resources.apply_16x16
            .ToolTip = "Lấy số dư mã định danh"

        End With

        ' The button belongs to the repository item, so it shows in the IdentityID cell editor of
        ' every row.
        riIden.Buttons.Add(btnApply)

        ' The handler is attached to the button object itself, not to the grid. For this reason it
        ' finds its row through the grid's focused row handle.
        AddHandler btnApply.Click, AddressOf IdentityID_Click
    End Sub

    Private Sub IdentityID_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The row is the one holding focus, which is the row whose IdentityID cell editor was
        ' clicked.
        Dim MyRow As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Get"
            ' JS_SVR is a shared command object, so its parameters are cleared before this call's
            ' two are added.
            .SqlParaClear()
            .SqlParaAdd("@ItemID", MyRow("ItemID"))
            .SqlParaAdd("@IdentityID", MyRow("IdentityID"))

            Dim dt As DataTable = .ReturnDataTable()

            ' Only the first returned row is used, and an empty result leaves the grid row
            ' unchanged. The procedure's StoreID and LocalID go to StoreID1 and LocalID1, while
            ' the account and the three unit quantities keep their names.
            If dt.Rows.Count > 0 Then
                With MyRow
                    .Item("IvmAcctID") = dt.Rows(0)("IvmAcctID")
                    .Item("StoreID1") = dt.Rows(0)("StoreID")
                    .Item("LocalID1") = dt.Rows(0)("LocalID")
                    .Item("QtyUM1") = dt.Rows(0)("QtyUM1")
                    .Item("QtyUM2") = dt.Rows(0)("QtyUM2")
                    .Item("QtyUM3") = dt.Rows(0)("QtyUM3")
                End With

            End If
        End With


    End Sub

    ''' <summary>
    ''' Two separate list objects feed slkObjectID and slkObjectID2. DataTable.Copy gives each
    ''' editor its own table instead of the shared JS_dtObject.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim ObjectList As CL_slkObjectList = New CL_slkObjectList
        Dim ObjectList2 As CL_slkObjectList = New CL_slkObjectList

        With ObjectList
            .Search = slkObjectID
            .DataSet(JS_dtObject.Copy())
        End With

        With ObjectList2
            .Search = slkObjectID2
            .DataSet(JS_dtObject.Copy())
        End With

        ' The parameter True turns the criterion into IsDepartment = true. Only slkObjectID is
        ' narrowed to departments, and slkObjectID2 lists every object.
        Dim myCriteria As CriteriaOperator = CriteriaOperator.Parse("IsDepartment = ?", True)
        slkObjectID.Filter = myCriteria


        ' Handlers are added only before the form is shown. When a refresh calls this method
        ' later, it reloads the lists and returns here without subscribing twice.
        If Me.IsShowed Then Return

        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkObjectID2.AftRefresh, AddressOf Object_DataLoad


    End Sub

    Private Sub Local_DataLoad()
        Dim sList As CL_slkLocalList = New CL_slkLocalList
        Dim sList2 As CL_slkLocalList = New CL_slkLocalList

        ' Both local columns of the item grid take JS_SearchX editors, and each gets its own copy
        ' of the cached local table.
        Dim slkLocalID1 As JS_SearchX = TryCast(dgvItem.Columns("LocalID1").ColumnEdit, JS_SearchX)
        Dim slkLocalID2 As JS_SearchX = TryCast(dgvItem.Columns("LocalID2").ColumnEdit, JS_SearchX)



        With sList
            .SearchX = slkLocalID1
            .DataSet(JS_dtLocal.Copy())
        End With

        With sList2
            .SearchX = slkLocalID2
            .DataSet(JS_dtLocal.Copy())
        End With


        If Me.IsShowed Then Return


        AddHandler slkLocalID1.AftRefresh, AddressOf Local_DataLoad
        AddHandler slkLocalID2.AftRefresh, AddressOf Local_DataLoad

    End Sub


    Private Sub Item_DataLoad()
        Dim ItemList As CL_slkItemList = New CL_slkItemList
        Dim slkItemID As JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, JS_SearchX)

        ' Only items whose iItem byte is above 0 are offered. For example, a row with iItem 0 is
        ' dropped and one with 2 is kept. Field(Of Byte) needs iItem to be non-null in each row,
        ' because a DBNull value cannot be cast to Byte.
        Dim filteredRows = From row In JS_dtItem
                           Where row.Field(Of Byte)("iItem") > 0
                           Select row

        With ItemList
            .SearchX = slkItemID
            .DataSet(JS_Linq2Table(filteredRows, JS_dtItem))
        End With

        If Me.IsShowed Then Return


        AddHandler slkItemID.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        ' The color, size and abc loaders follow one pattern: take the grid column's editor, load
        ' a copy of its cached table, and register for refresh once.
        Dim sSearchX As JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, JS_SearchX)
        Dim ColorList As CL_slkItemColor = New CL_slkItemColor

        With ColorList
            .SearchX = sSearchX
            .DataSet(JS_dtColor.Copy())
        End With

        If Me.IsShowed Then Return

        AddHandler sSearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub

    Private Sub Size_DataLoad()
        Dim sSearchX As JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, JS_SearchX)
        Dim SizeList As CL_slkItemSize = New CL_slkItemSize

        With SizeList
            .SearchX = sSearchX
            .DataSet(JS_dtSize.Copy())
        End With

        If Me.IsShowed Then Return
        AddHandler sSearchX.AftRefresh, AddressOf Size_DataLoad

    End Sub

    Private Sub Abc_DataLoad()
        Dim sSearchX As JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, JS_SearchX)
        Dim AbcList As CL_slkItemAbc = New CL_slkItemAbc

        With AbcList
            .SearchX = sSearchX
            .DataSet(JS_dtAbc.Copy())
        End With

        If Me.IsShowed Then Return

        AddHandler sSearchX.AftRefresh, AddressOf Abc_DataLoad

    End Sub

    ''' <summary>
    ''' Restores the list grid's layout stored under the menu ID. It then writes the selection
    ''' options, and because these come after Layout() they are the last values set. The find bar's
    ''' dock panel is left auto-hidden.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        With New JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.OptionsSelection.MultiSelect = True                                                     'Chọn nhiều dòng trên lưới        
        dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True               ' Hiển thị checkbox trên header của cột chọn
        dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect                ' Sử dụng Checkbox để chọn dòng

        DockPanel1.Visibility = DockVisibility.AutoHide
    End Sub

    Private Sub FindBarLoad()
        Dim FindPeriod As JS_Find = New JS_Find

        '==================Load Find Default(phải đặt The first)=======================
        Select Case List.Trans.iLoad
            Case 1
                With FindPeriod
                    .DataField = "DocumentDate"                  'Tìm theo trường tương ứng
                    .DataFunc = "="                         'Kiểu tìm
                    .DataValue = JS_CurrentDate             'Giá trị tìm
                End With
            Case Else
                With FindPeriod
                    .DataField = "PeriodID"                  'Tìm theo trường tương ứng
                    .DataFunc = "Like"                         'Kiểu tìm
                    .DataValue = JS_PeriodID             'Giá trị tìm
                End With
        End Select


        '==================Add Find Default=======================
        With JS_FindBar1
            .DockPanel = DockPanel1                         'Tên của DockPanel
            .FindDefaultAdd(FindPeriod)                 'Add Find Default (chỉ 1)
            ' The menu ID is concatenated into the G.TransID condition given to Except.
            .Except = "(G.TransID='" + MenuAllow.MenuID + "')"
            ' Only the one default added above is used, and the find runs at once, so the list is
            ' filled when the form opens.
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Runs only when an entry ID was passed in through MenuAllow and iStatus is at most 1. For
    ''' example, with iStatus 2 it returns and leaves EntryID set.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Return                                     'Nếu Không phải Thrilldown thì Không chạy
        If iStatus > 1 Then Return

        Dim Find_Thrilldown As JS_Find = New JS_Find

        With Find_Thrilldown
            .DataField = "DocumentID"                   'Tìm theo trường tương ứng
            .DataFunc = "Like"                          'Kiểu tìm
            .DataValue = MenuAllow.EntryID              'Giá trị tìm
        End With

        With JS_FindBar1
            ' Clearing first replaces the period or date default, so the search matches DocumentID
            ' Like the passed entry only.
            .FindDefaultClear()
            .FindDefaultAdd(Find_Thrilldown)            'Gán mặc định tìm kiếm
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Emptying EntryID makes a later call return at once, so the drill-down search runs a
        ' single time.
        MenuAllow.EntryID = ""
    End Sub

    ''' <summary>
    ''' Some lists query the database through DataLoad with a Where text. Others take a copy of a
    ''' cached table through DataSet.
    ''' </summary>
    Private Sub ComboLoad()

        Dim BranchList As New AD_cmbBranchList
        Dim IEmodeList As New CL_slkItemIEmode
        Dim OffAcctList As New CL_cmbAccountList
        Dim ProjList As New CL_slkProjList
        Dim JobList As New CL_slkJobList
        Dim CostList As New CL_slkCostList
        Dim TruckList As New CL_slkTruckList

        Dim idata As New AP_cmbSystemList
        Dim iOffsetIT As New AP_cmbSystemList
        Dim iApp As New AP_cmbSystemList
        Dim iClosed As New AP_cmbSystemList


        With BranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1                                                       'Lấy đơn vị Có AutoID giá trị là 1            
            .Where = " WHERE (IsLocked=0)"
            .DataLoad() 'Load Combo
        End With

        With IEmodeList
            .Search = slkIEmodeID
            ' The menu ID is concatenated into the filter, so only modes that are unlocked and
            ' tied to this transaction appear.
            .Where = " WHERE ((I.IsLocked=0) AND (I.TransID='" + MenuAllow.MenuID + "'))"
            .DataLoad() 'Load Combo
        End With


        With OffAcctList
            .Combo = cmbOffAcctID

            ' Accounts need an iAccount above 1, so a value of 1 is excluded. As with items,
            ' iAccount must be non-null in each row.
            Dim filteredRows = From row In JS_dtAcct
                   Where row.Field(Of Byte)("iAccount") > 1
                   Select row

            .DataSet(JS_Linq2Table(filteredRows, JS_dtAcct))
        End With

        With ProjList
            .Search = slkProjID
            .DataSet(JS_dtProj.Copy())                   'Load dữ liệu    
        End With

        With JobList
            .Search = slkJobID
            .DataSet(JS_dtJob.Copy())                   'Load dữ liệu    
        End With

        With CostList
            .Search = slkCostID
            .DataSet(JS_dtCost.Copy())                   'Load dữ liệu    
        End With

        With TruckList
            .Search = slkDevTruckID
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()                                 'Load dữ liệu    
        End With


        ' The four system lists differ only in FilterID, which picks the set of values each combo
        ' shows.
        With idata
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad() 'Load Combo
        End With

        With iOffsetIT
            .Combo = cmbiOffset
            .FilterID = "iOffsetIT"
            .DataLoad() 'Load Combo
        End With

        With iApp
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad() 'Load Combo
        End With

        With iClosed
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad() 'Load Combo
        End With

        With Frw
            ' Frw is loaded for this form's menu ID as its transaction.
            .TransID = MenuAllow.MenuID
            .DataLoad()
        End With

    End Sub


    ''' <summary>
    ''' Both buttons start disabled and are only turned on by the cases below. Status 3, and any
    ''' status not listed, leaves them off.
    ''' </summary>
    Private Sub LockControl()
        btnAutoID.Enabled = False
        btnWeigh.Enabled = False

        Select Case iStatus
            Case 1
                ' In view mode the buttons depend on the current record and on the rights of the
                ' selected branch.
                Dim EntryRow As DataRow = List.ListPosition()

                ' Automatic numbering needs a document whose iClosed is 0 and a branch that allows
                ' editing.
                btnAutoID.Enabled = EntryRow("iClosed") = 0 AndAlso cmbBranchID.GetColumnValue("IsEdit", 0)
                ' Weighing needs the branch to allow either adding or editing.
                btnWeigh.Enabled = cmbBranchID.GetColumnValue("IsAdd", 0) OrElse cmbBranchID.GetColumnValue("IsEdit", 0)
            Case 2
                btnAutoID.Enabled = True

            Case 3

        End Select

    End Sub

    ''' <summary>
    ''' Binds each header control to one column of List.ListBind with formatting enabled. It must
    ''' run only once per control, because a second binding to the same property throws.
    ''' </summary>
    Private Sub DataBind()
        'Khai báo lưới dữ liệu Ledger với List.xxx       
        txtMRowID.DataBindings.Add(New Binding("Text", List.ListBind, "MRowID", True))
        txtDocumentID.DataBindings.Add(New Binding("Text", List.ListBind, "DocumentID", True))
        cldDocumentDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DocumentDate", True))
        cldEntryTime.DataBindings.Add(New Binding("Time", List.ListBind, "EntryTime", True))
        cmbBranchID.DataBindings.Add(New Binding("Text", List.ListBind, "BranchID", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        slkObjectID2.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID2", True))
        slkIEmodeID.DataBindings.Add(New Binding("Text", List.ListBind, "IEModeID", True))
        cmbiOffset.DataBindings.Add(New Binding("Text", List.ListBind, "iOffset", True))
        cmbiData.DataBindings.Add(New Binding("Text", List.ListBind, "iData", True))
        cmbiApp.DataBindings.Add(New Binding("Text", List.ListBind, "iApp", True))
        cmbiClosed.DataBindings.Add(New Binding("Text", List.ListBind, "iClosed", True))
        txtMemo1.DataBindings.Add(New Binding("Text", List.ListBind, "Memo1", True))
        txtMemo2.DataBindings.Add(New Binding("Text", List.ListBind, "Memo2", True))
        txtSysID.DataBindings.Add(New Binding("Text", List.ListBind, "SysID", True))

        ' The offset account combo is bound like the other header fields, so choosing an account
        ' writes OffAcctID into the current record.
        cmbOffAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "OffAcctID", True))

        slkProjID.DataBindings.Add(New Binding("Text", List.ListBind, "ProjID", True))
        slkJobID.DataBindings.Add(New Binding("Text", List.ListBind, "JobID", True))
        slkCostID.DataBindings.Add(New Binding("Text", List.ListBind, "CostID", True))

        slkDevTruckID.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruckID", True))
        txtDevShipper.DataBindings.Add(New Binding("Text", List.ListBind, "DevShipper", True))
        txtDevReceiver.DataBindings.Add(New Binding("Text", List.ListBind, "DevReceiver", True))
        txtDevDriver.DataBindings.Add(New Binding("Text", List.ListBind, "DevDriver", True))
        txtDevAddr.DataBindings.Add(New Binding("Text", List.ListBind, "DevAddr", True))
        txtDevTel.DataBindings.Add(New Binding("Text", List.ListBind, "DevTel", True))
        txtDevWeigh.DataBindings.Add(New Binding("Text", List.ListBind, "DevWeigh", True))
        txtDevTruck.DataBindings.Add(New Binding("Text", List.ListBind, "DevTruck", True))

        txtInvSeri.DataBindings.Add(New Binding("Text", List.ListBind, "InvSeri", True))
        txtInvNo.DataBindings.Add(New Binding("Text", List.ListBind, "InvNo", True))

        txtDebtID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtID", True))
        txtRefID.DataBindings.Add(New Binding("Text", List.ListBind, "RefID", True))
        txtDebtAcctID.DataBindings.Add(New Binding("Text", List.ListBind, "DebtAcctID", True))

    End Sub


    ''' <summary>
    ''' Reloads List with the given where text. It then gives the grid and the action bar the same
    ''' ListBind source, so moving in one moves the other.
    ''' </summary>
    Private Sub DataFind(ByVal where As String)
        'Tìm kiếm dữ liệu trên Lưới      
        List.ListLoad(where)                             'Load dữ liệu lên Bảng tạm List 
        ' Setting the DataSource again after ListLoad makes the grid show the reloaded rows.
        dgcList.DataSource = List.ListBind              'List.ListBind giống ngoài Lưới dgcLedger
        JS_ActionBar1.DataSource = List.ListBind        'List.ListBind giống ngoài ActionBar
    End Sub

End Class
