' Binds the order form's lookup editors to filtered copies of shared tables, sets up the list
' grid, and drives the find bar. Each DataLoad method fills its lookups and, on a call made before
' the form is shown, subscribes itself to the editors' AftRefresh event, so a later refresh reruns
' the same fill. FindBarLoad sets the find bar's default condition from the load mode and runs the
' first search. Thrilldown swaps that default for one taken from the menu parameters, searches
' again, and resets those parameters so the drill-down happens once.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports Welvotro.MM

Partial Public Class OM_frmOrder
    Inherits Libs.JS_Form

#Region "DataLoad"
    ''' <summary>
    ''' Fills the object lookup with only the rows of JS_dtObject whose IsVendor field is True.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim slk As New CL.CL_slkObjectList
        With slk
            .Search = slkObjectID
            .DataSet(JS_dtObject.AsEnumerable _
                       .Where(Function(row As DataRow) row.Field(Of Boolean)("IsVendor")) _
                       .Select(Function(row As DataRow) row) _
                       .JS_Linq2Table(JS_dtObject))
        End With

        ' Once IsShowed is true, a rerun from AftRefresh stops here, so the handler is added only
        ' once; without the guard every refresh would add another subscription and multiply the
        ' reloads.
        If Me.IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    ''' <summary>
    ''' Fills the item lookups of three grids from JS_dtItem with different iItem filters. A row
    ''' with iItem 8 appears in the first and last lists, iItem 9 in the second and last, and iItem
    ''' 2 only in the last.
    ''' </summary>
    Private Sub Item_DataLoad()
        ' Unqualified .Columns below resolves to dgbItemF, while the other two editors are read
        ' from dgvItemS and dgvItemM.
        With dgbItemF
            Dim slkF As New CL.CL_slkItemList
            Dim sluF As New CL.CL_slkItemList
            Dim sluM As New CL.CL_slkItemList

            ' Each of these column editors must be a JS_SearchX, since the AddHandler calls below
            ' use the cast results directly.
            Dim srcF As JS_SearchX = TryCast(.Columns("FItemID").ColumnEdit, JS_SearchX)
            Dim srcS As JS_SearchX = TryCast(dgvItemS.Columns("FItemID").ColumnEdit, JS_SearchX)
            Dim srcM As JS_SearchX = TryCast(dgvItemM.Columns("MItemID").ColumnEdit, JS_SearchX)

            With slkF
                .SearchX = srcF
                .DataSet(JS_dtItem.AsEnumerable _
                                       .Where(Function(row As DataRow) {7, 8}.Contains(row.Field(Of Byte)("iItem"))) _
                                       .Select(Function(row As DataRow) row) _
                                       .JS_Linq2Table(JS_dtItem))
            End With

            With sluF
                .SearchX = srcS
                .DataSet(JS_dtItem.AsEnumerable _
                                       .Where(Function(row As DataRow) row.Field(Of Byte)("iItem") = 9) _
                                       .Select(Function(row As DataRow) row) _
                                       .JS_Linq2Table(JS_dtItem))
            End With

            With sluM
                .SearchX = srcM
                .DataSet(JS_dtItem.AsEnumerable _
                                       .Where(Function(row As DataRow) {2, 7, 8, 9}.Contains(row.Field(Of Byte)("iItem"))) _
                                       .Select(Function(row As DataRow) row) _
                                       .JS_Linq2Table(JS_dtItem))
            End With

            If Me.IsShowed Then Exit Sub
            ' A refresh of any one of the three editors reruns the whole method, rebuilding all
            ' three item lists together.
            AddHandler srcF.AftRefresh, AddressOf Item_DataLoad
            AddHandler srcS.AftRefresh, AddressOf Item_DataLoad
            AddHandler srcM.AftRefresh, AddressOf Item_DataLoad
        End With
    End Sub

    ''' <summary>
    ''' Gives each of the three color editors its own Copy of JS_dtColor, so the lookups never share
    ''' one table instance.
    ''' </summary>
    Private Sub Color_DataLoad()
        With dgbItemF
            Dim slkF As New CL.CL_slkItemColor
            Dim sluF As New CL.CL_slkItemColor
            Dim sluM As New CL.CL_slkItemColor

            Dim srcF As JS_SearchX = TryCast(.Columns("FColorID").ColumnEdit, JS_SearchX)
            Dim srcS As JS_SearchX = TryCast(dgvItemS.Columns("FColorID").ColumnEdit, JS_SearchX)
            Dim srcM As JS_SearchX = TryCast(dgvItemM.Columns("MColorID").ColumnEdit, JS_SearchX)

            With slkF
                .SearchX = srcF
                .DataSet(JS_dtColor.Copy)
            End With

            With sluF
                .SearchX = srcS
                .DataSet(JS_dtColor.Copy)
            End With

            With sluM
                .SearchX = srcM
                .DataSet(JS_dtColor.Copy)
            End With

            ' Same first-call-only subscription as in Object_DataLoad.
            If Me.IsShowed Then Exit Sub
            AddHandler srcF.AftRefresh, AddressOf Color_DataLoad
            AddHandler srcS.AftRefresh, AddressOf Color_DataLoad
            AddHandler srcM.AftRefresh, AddressOf Color_DataLoad
        End With
    End Sub

    ''' <summary>
    ''' Follows the same pattern as Color_DataLoad, using JS_dtSize and the size columns.
    ''' </summary>
    Private Sub Size_DataLoad()
        With dgbItemF
            Dim slkF As New CL.CL_slkItemSize
            Dim sluF As New CL.CL_slkItemSize
            Dim sluM As New CL.CL_slkItemSize

            Dim srcF As JS_SearchX = TryCast(.Columns("FSizeID").ColumnEdit, JS_SearchX)
            Dim srcS As JS_SearchX = TryCast(dgvItemS.Columns("FSizeID").ColumnEdit, JS_SearchX)
            Dim srcM As JS_SearchX = TryCast(dgvItemM.Columns("MSizeID").ColumnEdit, JS_SearchX)

            With slkF
                .SearchX = srcF
                .DataSet(JS_dtSize.Copy)
            End With

            With sluF
                .SearchX = srcS
                .DataSet(JS_dtSize.Copy)
            End With

            With sluM
                .SearchX = srcM
                .DataSet(JS_dtSize.Copy)
            End With

            If Me.IsShowed Then Exit Sub
            AddHandler srcF.AftRefresh, AddressOf Size_DataLoad
            AddHandler srcS.AftRefresh, AddressOf Size_DataLoad
            AddHandler srcM.AftRefresh, AddressOf Size_DataLoad
        End With
    End Sub

    ''' <summary>
    ''' Follows the same pattern as Color_DataLoad, using JS_dtAbc. Here the first two editors both
    ''' read a column named AbcID, and the third reads MAbcID.
    ''' </summary>
    Private Sub Abc_DataLoad()
        With dgbItemF
            Dim slkF As New CL.CL_slkItemAbc
            Dim sluF As New CL.CL_slkItemAbc
            Dim sluM As New CL.CL_slkItemAbc

            Dim srcF As JS_SearchX = TryCast(.Columns("AbcID").ColumnEdit, JS_SearchX)
            Dim srcS As JS_SearchX = TryCast(dgvItemS.Columns("AbcID").ColumnEdit, JS_SearchX)
            Dim srcM As JS_SearchX = TryCast(dgvItemM.Columns("MAbcID").ColumnEdit, JS_SearchX)

            With slkF
                .SearchX = srcF
                .DataSet(JS_dtAbc.Copy)
            End With

            With sluF
                .SearchX = srcS
                .DataSet(JS_dtAbc.Copy)
            End With

            With sluM
                .SearchX = srcM
                .DataSet(JS_dtAbc.Copy)
            End With

            If Me.IsShowed Then Exit Sub
            AddHandler srcF.AftRefresh, AddressOf Abc_DataLoad
            AddHandler srcS.AftRefresh, AddressOf Abc_DataLoad
            AddHandler srcM.AftRefresh, AddressOf Abc_DataLoad
        End With
    End Sub
#End Region

    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill

        ' Applies the grid layout identified by this form's menu ID to dgvList.
        With New JS_GridLayout
            .GridID = Me.MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        dgvList.IsCustomSelection = True
    End Sub

    Private Sub FindBarLoad()
        Dim fields As New JS_Find

        ' Picks the default filter by load mode. Mode 1 shows orders dated JS_CurrentDate, mode 2
        ' matches PeriodID against JS_PeriodID, and any other value, including 0, shows rows with
        ' iClosed = 0.
        Select Case List.Trans.iLoad
            Case 1
                With fields
                    .DataField = "OrderDate"
                    .DataFunc = "="
                    .DataValue = JS_CurrentDate
                End With
            Case 2
                With fields
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_PeriodID
                End With
            Case Else
                With fields
                    .DataField = "iClosed"
                    .DataFunc = "="
                    .DataValue = 0
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(fields)
            ' Adds a fixed condition that leaves out rows whose M.TransID is 'OO'.
            .Except = "(M.TransID='OO')"
            .IsLockNoneFind = True
            ' The defaults and options are set before FindLoad and Find, so the first search
            ' already uses them.
            .FindLoad(Me.MenuAllow.MenuID)
            .Find()
        End With

        DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
    End Sub

    ''' <summary>
    ''' Runs only while iStatus is 1 or less, and only when an entry ID or a nonzero iReport has
    ''' been supplied.
    ''' </summary>
    Private Sub Thrilldown()
        If iStatus > 1 Then Exit Sub
        If MenuAllow.EntryID.Equals("") AndAlso MenuAllow.ParaFR.iReport = 0 Then Exit Sub

        Dim fields As New JS_Find
        ' With no report value, this searches OrderID Like EntryID. Otherwise the field, operator
        ' and value all come from ParaFR.
        If MenuAllow.ParaFR.iReport = 0 Then
            With fields
                .DataField = "OrderID"
                .DataFunc = "Like"
                .DataValue = MenuAllow.EntryID
            End With
        Else
            With fields
                .DataField = MenuAllow.ParaFR.EntryID
                .DataFunc = MenuAllow.ParaFR.OptionText
                .DataValue = MenuAllow.ParaFR.iReport
            End With
        End If

        With JS_FindBar1
            ' Clears the defaults first, so the drill-down condition replaces the load-mode filter
            ' rather than being combined with it.
            .FindDefaultClear()
            .FindDefaultAdd(fields)
            .DefaultFind()
        End With

        ' Resetting both values makes the next call leave at the entry check, so the same
        ' drill-down is not applied twice.
        MenuAllow.EntryID = ""
        MenuAllow.ParaFR.iReport = 0
    End Sub
End Class
