' Handles a price comparison voucher: its header rows and its item lines, read and written through
' stored procedures on the shared JS_Common.JS_SVR command object. PM_clsCompare keeps the header
' table behind ListBind and the item table behind ItemBind, and nearly every method works on the
' header row that ListPosition returns for the current binding position. Item lines are staged in
' a working set keyed by SessionID: ItemSave writes them there, and ItemCalc and IsLimit run
' server procedures against it. Each method clears and refills the shared command's type, text and
' parameters before it runs, so two calls must not interleave on that object. PM_clsCompareGet is
' a separate picker that lists "PR" requests and fetches their items under its own generated
' session.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.CL
Public Class PM_clsCompare

    Public Property SessionID As String
    Public Property iSave As Byte
    ''' <summary>
    ''' Supplies FixedID, LenNo and IsFront to ListSave, where they travel with the voucher as
    ''' numbering settings.
    ''' </summary>
    Public Property Code As AD_clsTransCode
    ''' <summary>
    ''' The constructor does not create this, so it must be assigned before ListAdd, ListQuery,
    ''' ListSave or ListPrint, which all read its members.
    ''' </summary>
    Public Property Trans As JS_clsTrans

    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource


    ''' <summary>
    ''' Starts with empty tables and binding sources; SessionID and Trans stay Nothing until the
    ''' caller sets them.
    ''' </summary>
    Sub New()
        Code = New AD_clsTransCode
        ListBind = New BindingSource
        ListData = New DataTable
        ItemData = New DataTable
        ItemBind = New BindingSource
    End Sub


#Region "Load Data"
    ''' <summary>
    ''' With isTemp False, the result replaces ListData and is rebound. With isTemp True, only the
    ''' first returned row goes to JS_UpdateRow together with the current row and the key column
    ''' name, so the grid keeps its position and its other rows.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompare_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt = .ReturnDataTable
                ' The row count converts to Boolean, so any non-zero count passes; an empty or
                ' Nothing result leaves the current row untouched.
                If dt IsNot Nothing AndAlso dt.Rows.Count Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    ''' <summary>
    ''' Re-reads only the current header row. Single quotes in the key are doubled, so O'B becomes
    ''' O''B inside the literal and cannot end the string early.
    ''' </summary>
    Public Sub ListEdit()
        Dim ro = ListPosition()
        Dim where As String
        where = " WHERE (P.MRowID='" & Replace(ro.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

#End Region
#Region "ListData"
    ''' <summary>
    ''' Fills server-independent defaults; iApp becomes 1 when Trans.IsApp is set and 3 otherwise.
    ''' The row exists only locally until ListSave runs.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim ro = ListData.NewRow
        JS_FixNull(ro)
        With ro
            .Item("EntryDate") = JS_Common.JS_CurrentDate
            .Item("OrglID") = "VND"
            .Item("StaffID") = AP_Shared.DefaultPM.StaffID
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransRQ") = "PR"
            .Item("TransID") = Trans.TransID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With

        ListData.Rows.Add(ro)
        ' Moving to the new last row makes it current, so later ListPosition calls return it;
        ' ListRead then shows its defaults in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return ro
    End Function

    ''' <summary>
    ''' Deletes on the server by MRowID and returns the ExecNonTrans result; the local row stays in
    ''' ListData.
    ''' </summary>
    Function ListDel() As Boolean
        Dim ro = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompare_Del"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", ro.Item("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends the current row plus the numbering settings and SessionID. If the procedure returns a
    ''' row, its MRowID and EntryID are copied back, so a newly added row receives its server keys
    ''' before the result is returned from IsReturn.
    ''' </summary>
    Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim ro = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompare_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", ro.Item("MRowID"))
            .SqlParaAdd("@EntryID", ro.Item("EntryID"))
            .SqlParaAdd("@EntryDate", ro.Item("EntryDate"))
            .SqlParaAdd("@Memo1", ro.Item("Memo1"))
            .SqlParaAdd("@Memo2", ro.Item("Memo2"))
            .SqlParaAdd("@OrglID", ro.Item("OrglID"))
            .SqlParaAdd("@StaffID", ro.Item("StaffID"))
            .SqlParaAdd("@BranchID", ro.Item("BranchID"))

            .SqlParaAdd("@TransRQ", ro.Item("TransRQ"))
            .SqlParaAdd("@TransID", ro.Item("TransID"))
            .SqlParaAdd("@iApp", ro.Item("iApp"))

            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable()
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count Then
            ro.Item("MRowID") = dt.Rows(0).Item("MRowID")
            ro.Item("EntryID") = dt.Rows(0).Item("EntryID")
            ListRead()
            Return CBool(dt.Rows(0).Item("IsReturn"))
        End If
        ' An empty or Nothing result gives False and leaves the row unchanged.
        Return False
    End Function

    ''' <summary>
    ''' Reports whether another header already uses the current EntryID; for any iSave other than 2
    ''' it returns False without a query.
    ''' </summary>
    Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim dt As New DataTable
        Dim ro = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT EntryID FROM PM_tblCompare WHERE (EntryID = @EntryID)"

            .SqlParaClear()
            .SqlParaAdd("@EntryID", ro.Item("EntryID"))
            dt = .ReturnDataTable()
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' With no current position, for example an empty list where Position is -1, this returns a
    ''' blank detached row run through JS_FixNull. Callers can read it, but edits to it never reach
    ''' ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim ro As DataRow
        If ListBind.Position < 0 Then
            ro = ListData.NewRow
            JS_FixNull(ro)
        Else
            ro = CType(ListBind.Current, DataRowView).Row
            ' A deleted or detached current row cannot be read, so pending deletions are committed
            ' with AcceptChanges and the lookup is retried on the new current row.
            If ro.RowState = DataRowState.Deleted OrElse ro.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                ro = ListPosition()
            End If
        End If
        Return ro
    End Function

    ''' <summary>
    ''' Commits any pending edit, then refreshes every bound control from the data source; ListWrite
    ''' does the reverse and pushes control values into the row.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Gives 0 when ListBind is Nothing, otherwise the number of rows the binding source exposes.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
#End Region


    ''' <summary>
    ''' Opens the voucher print form modally with the current row's keys and this session, then
    ''' disposes it once it closes.
    ''' </summary>
    Sub ListPrint(allow As JS_MenuAllow)
        Dim ro = ListPosition()
        With New PM_prtVoucherPC
            .MenuAllow = allow
            .MenuAllow.ParaFR.MenuID = Trans.TransID
            .MenuAllow.ParaFR.MRowID = ro.Item("MRowID")
            .MenuAllow.ParaFR.EntryID = ro.Item("EntryID")
            .MenuAllow.ParaFR.SessionID = SessionID
            .ShowDialog()
            .Dispose()
        End With
    End Sub

#Region "Item Data"
    ''' <summary>
    ''' With isTemp True the items come from the session working set keyed by SessionID; otherwise
    ''' they come from the saved voucher's MRowID. Either way ItemData is replaced and rebound.
    ''' </summary>
    Public Sub ItemLoad(isTemp As Boolean)
        Dim ro = ListPosition()
        Dim mRowID As String = IIf(isTemp, SessionID, ro.Item("MRowID"))

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompareItem_Load"

            .SqlParaClear()
            .SqlParaAdd("@TransRQ", ro.Item("TransRQ"))
            .SqlParaAdd("@MRowID", mRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ItemData = .ReturnDataTable()
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Unchanged rows are switched to Added so that every row that is not deleted carries a row
    ''' state that marks it for saving, not just the edited ones. Deleted rows keep their Deleted
    ''' state.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For Each ro As DataRow In ItemData.Rows
            If ro.RowState = DataRowState.Deleted Then
            Else
                If ro.RowState = DataRowState.Unchanged Then ro.SetAdded()
                ro.EndEdit()
            End If
        Next
        Dim ro1 = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompareTmp_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Parameters that name a source column take their value from each row; @SessionID and
            ' @MRowID stay the same for every row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MRowID", ro1.Item("MRowID"))
            .SqlParaAdd("@PRDRowID", SqlDbType.VarChar, 20, "PRDRowID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 20, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@QtyUM3", SqlDbType.Decimal, 18, "QtyUM3")

            .SqlParaAdd("@iVendorGet", SqlDbType.TinyInt, 18, "iVendorGet")

            .SqlParaAdd("@Vendor0ID", SqlDbType.VarChar, 20, "Vendor0ID")
            .SqlParaAdd("@Vendor1ID", SqlDbType.VarChar, 20, "Vendor1ID")
            .SqlParaAdd("@Vendor2ID", SqlDbType.VarChar, 20, "Vendor2ID")
            .SqlParaAdd("@Vendor3ID", SqlDbType.VarChar, 20, "Vendor3ID")

            .SqlParaAdd("@Unit0Cost", SqlDbType.Decimal, 18, "Unit0Cost")
            .SqlParaAdd("@Unit1Cost", SqlDbType.Decimal, 18, "Unit1Cost")
            .SqlParaAdd("@Unit2Cost", SqlDbType.Decimal, 18, "Unit2Cost")
            .SqlParaAdd("@Unit3Cost", SqlDbType.Decimal, 18, "Unit3Cost")

            .SqlParaAdd("@Notes1", SqlDbType.NVarChar, 250, "Notes1")
            .SqlParaAdd("@Notes2", SqlDbType.NVarChar, 250, "Notes2")
            .SqlParaAdd("@Notes3", SqlDbType.NVarChar, 250, "Notes3")

            .SqlParaAdd("@mRow0ID", SqlDbType.VarChar, 20, "mRow0ID")
            .SqlParaAdd("@dRow1ID", SqlDbType.VarChar, 20, "dRow1ID")
            .SqlParaAdd("@dRow2ID", SqlDbType.VarChar, 20, "dRow2ID")
            .SqlParaAdd("@dRow3ID", SqlDbType.VarChar, 20, "dRow3ID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Pending changes are accepted first, so the Merge with preserveChanges True has no local
    ''' edits to keep. Incoming rows therefore overwrite matching rows and add new ones, and
    ''' returned columns that ItemData lacks are ignored.
    ''' </summary>
    Public Sub ItemPR_Get()
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompareItem_GPR"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt = .ReturnDataTable
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub
    ''' <summary>
    ''' Same merge as ItemPR_Get, but fed by the GOR procedure.
    ''' </summary>
    Public Sub ItemOR_Get()
        ItemData.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompareItem_GOR"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            Dim dt = .ReturnDataTable
            ItemData.Merge(dt, True, MissingSchemaAction.Ignore)
            ItemBind.DataSource = ItemData
        End With
    End Sub

    ''' <summary>
    ''' Runs the server-side calculation for the session using four header values and returns the
    ''' ExecNonTrans result. ItemData is not reloaded here.
    ''' </summary>
    Public Function ItemCalc() As Boolean
        Dim ro = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompare_Set"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransRQ", ro.Item("TransRQ"))
            .SqlParaAdd("@EntryDate", ro.Item("EntryDate"))
            .SqlParaAdd("@BranchID", ro.Item("BranchID"))
            .SqlParaAdd("@OrglID", ro.Item("OrglID"))

            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' When the procedure returns any rows, they are shown modally in the PCLMT grid with a message
    ''' about items outside the allowed quantity limits, and True is returned. An empty or Nothing
    ''' result returns False with no dialog.
    ''' </summary>
    Function IsLimit() As Boolean
        Dim ro = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spCompareItem_Limit"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", ro.Item("MRowID"))
            Dim dt = .ReturnDataTable()
            If dt IsNot Nothing AndAlso dt.Rows.Count Then
                With New AP_frmShowData
                    .GridID = "PCLMT"
                    .Msg = "Một số mặt hàng lập Phiếu so sánh giá ngoài giới hạn cho phép (Quá ít hoặc Quá nhiều)." & ControlChars.CrLf & _
                           "Anh/Chị vui lòng kiểm tra lại nhé."

                    .Data = dt
                    .ShowDialog()
                    .Dispose()
                End With
                Return True
            End If
            Return False
        End With

    End Function


#End Region

End Class
''' <summary>
''' Its SessionID is generated at construction, so its item fetches use a different session from any
''' PM_clsCompare unless the caller passes the value across.
''' </summary>
Public Class PM_clsCompareGet

    Public Property SessionID As String
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As DataTable
    Sub New()
        SessionID = JS_Funs.JS_NewID()

        ListBind = New BindingSource
        ListData = New DataTable
        ItemData = New DataTable
    End Sub
    ''' <summary>
    ''' Always lists requests with TransID "PR"; Where is passed through as given.
    ''' </summary>
    Public Sub ListLoad(Where As String)
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spRequest_Find"
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", "PR")
            .SqlParaAdd("@Where", Where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub Item_Get()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlText = "PM_spCompareItem_GPR"
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

End Class
