' Keeps a header list and a detail table for one kind of record in step with a Windows Forms
' binding and a set of stored procedures. ListLoad fills ListData and binds it through ListBind,
' and every later list or item method works on the row that ListPosition returns for the binding's
' current position. ListSave writes the server's MRowID back into that row, so later ListEdit,
' ItemLoad, ItemGet and ListPrint calls reach the saved record. ListSave and ItemSave both send
' SessionID. All calls share the JS_Common.JS_SVR object, so each method clears its parameters
' before adding its own.
Imports Welvotro.CL
Imports Welvotro.Libs
Imports System.Data.SqlClient
Imports Welvotro.FR

Public Class FA_clsRecord
    Public Property SessionID As String                                 '批次登录账户的 SessionID
    ''' <summary>
    ''' Sent to FA_spRecord_Find and used as both MenuID and ReportID when printing.
    ''' </summary>
    Private Property TransID As String = "FST"
    Public Property iSave As Byte                                       '是否进行数据完整性检查(0-不检查，1-检查，2-强制检查)

    ''' <summary>
    ''' ListLoad replaces this table rather than refilling it, so ListBind.DataSource is reset each
    ''' time and any other reference to the old table keeps the old rows.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' ItemLoad and ItemGet each replace this table with the server's result.
    ''' </summary>
    Public Property ItemData As New DataTable

    '读取数据列表
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_spRecord_Find"
        ' The command object is shared, so parameters from an earlier call must be dropped before
        ' new ones are added.
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@UserID", JS_Common.JS_LoginID)
        SVR.SqlParaAdd("@TransID", TransID)
        SVR.SqlParaAdd("@Where", _Where)
        If IsTemp Then
            '修改时只返回一行数据
            Dim tmp As New DataTable
            tmp = SVR.ReturnDataTable
            If tmp IsNot Nothing AndAlso tmp.Rows.Count > 0 Then
                JS_Data.JS_UpdateRow(tmp.Rows(0), ListPosition(), "MRowID")
            End If
        Else
            '读取数据列表
            ListData = SVR.ReturnDataTable()
            ListBind.DataSource = ListData
        End If
        ' Only the local reference is cleared; the shared JS_SVR object remains in JS_Common.
        SVR = Nothing
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim rsT As DataRow = ListPosition()
        ' Single quotes are doubled so the value stays inside the SQL literal; for example a'b
        ' becomes 'a''b'.
        Dim _Where As String = " WHERE (G.MRowID='" & rsT("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    '新增，需要初始化一些值
    Public Function ListAdd() As DataRow
        Dim rsT As DataRow = ListData.NewRow
        With rsT
            ' An empty MRowID marks the row as not yet saved; ListSave later stores the
            ' server-assigned value here.
            .Item("MRowID") = ""
            .Item("RecordID") = ""
            .Item("RecordDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("DepartID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("iData") = 1
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(rsT)
        ' MoveLast makes the new row current so ListPosition returns it, and ListRead then
        ' refreshes the bound controls from it.
        ListBind.MoveLast()
        ListRead()
        Return rsT
    End Function
    Public Function ListCopy() As DataRow
        ' The source row must be taken before Rows.Add and MoveLast; after them ListPosition would
        ' return the new row. Number, date, branch and creator are reset, while memo, department
        ' and iData are copied.
        Dim rsS As DataRow = ListPosition()
        Dim rsT As DataRow = ListData.NewRow
        With rsT
            .Item("MRowID") = ""
            .Item("RecordID") = ""
            .Item("RecordDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = rsS("Memo1")
            .Item("Memo2") = rsS("Memo2")
            .Item("DepartID") = rsS("DepartID")
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("iData") = rsS("iData")
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(rsT)
        ListBind.MoveLast()
        ListRead()
        Return rsT
    End Function
    Public Function ListDel() As Boolean
        Dim rsT As DataRow = ListPosition()
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_spRecord_Del"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@MRowID", rsT("MRowID"))
        ' Returns what ExecNonQuery reports; the row is not removed from ListData here.
        Return SVR.ExecNonQuery
    End Function
    Public Function ListSave() As Boolean
        Dim rsS As DataRow = ListPosition()
        Dim rsT As New DataTable
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_spRecord_Save"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@MRowID", rsS("MRowID"))
        SVR.SqlParaAdd("@RecordID", rsS("RecordID"))
        SVR.SqlParaAdd("@RecordDate", rsS("RecordDate"))
        SVR.SqlParaAdd("@Memo1", rsS("Memo1"))
        SVR.SqlParaAdd("@Memo2", rsS("Memo2"))
        SVR.SqlParaAdd("@DepartID", rsS("DepartID"))
        SVR.SqlParaAdd("@BranchID", rsS("BranchID"))
        SVR.SqlParaAdd("@iData", rsS("iData"))
        SVR.SqlParaAdd("@iApp", rsS("iApp"))
        ' The creator comes from the current login, not from the row.
        SVR.SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
        SVR.SqlParaAdd("@iSave", iSave)
        SVR.SqlParaAdd("@SessionID", SessionID)
        rsT = SVR.ReturnDataTable()
        SVR = Nothing
        If rsT IsNot Nothing AndAlso rsT.Rows.Count > 0 Then
            ' MRowID is written back even when IsReturn is false, so the row then refers to
            ' whatever record the server returned.
            rsS("MRowID") = rsT.Rows(0).Item("MRowID")
            ListRead()
            ListSave = CBool(rsT.Rows(0).Item("IsReturn"))
        Else
            ListSave = False
        End If
    End Function
    '检查单号是否存在
    Public Function ListExists() As Boolean
        ' The check runs only when iSave is 2; for 0 or 1 it returns False without querying.
        If iSave <> 2 Then Return False
        Dim rsS As DataRow = ListPosition()
        Dim rsT As New DataTable
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.Text
        SVR.SqlText = "SELECT RecordID FROM FA_tblRecord WHERE (RecordID=@RecordID)"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@RecordID", rsS("RecordID"))
        rsT = SVR.ReturnDataTable()
        SVR = Nothing
        ' Any row with the same RecordID counts, including the current record's own saved row.
        If rsT.Rows.Count > 0 Then
            '单号已存在
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ListPosition() As DataRow
        ' With nothing bound, a new detached row is returned; it is never added to ListData, so
        ' its columns hold only default values.
        If ListBind.Count <= 0 Then Return ListData.NewRow
        Dim rsT As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges removes deleted rows from ListData, which moves the binding's current
        ' position; the recursive call then reads the new current row.
        If rsT.RowState = DataRowState.Deleted OrElse rsT.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            rsT = ListPosition()
        End If
        Return rsT
    End Function
    Public Sub ListRead()
        ' EndEdit commits pending edits first, so ReadValue refreshes controls from committed
        ' data.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            ' WriteValue pushes control values back into the bound row; the opposite direction of
            ' ListRead.
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        ' Counts rows visible through the binding, not rows in ListData.
        Return ListBind.Count
    End Function
    '打印表单
    Public Sub ListPrint()
        Dim rsT As DataRow = ListPosition()
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_prtRecord"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@MRowID", rsT("MRowID"))
        SVR.SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
        ' The report is shown only when the procedure call reports success.
        If SVR.ExecNonQuery() Then
            Dim pFR As New JS_ParaFR
            With pFR
                .MenuID = TransID
                .ReportID = TransID
                .MRowID = CStr(rsT("MRowID"))
                .EntryID = CStr(rsT("RecordID"))
                .IsFooterPrt = JS_Common.SetupAP.IsFooterPrt
            End With
            MenuFR.ReportShow(pFR)
        End If
        SVR = Nothing
    End Sub
#Region "明细获取和写入"
    Public Sub ItemLoad()
        Dim rsT As DataRow = ListPosition()
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_spRecordItem_Load"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@MRowID", rsT("MRowID"))
        SVR.SqlParaAdd("@IsTmp", 0)
        ' Unlike ItemGet, this result is not passed through JS_FixNull.
        ItemData = SVR.ReturnDataTable
        SVR = Nothing
    End Sub
    Public Function ItemSave() As Boolean
        Dim rsT As DataRow = ListPosition()
        Dim i As Integer
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' Unchanged rows are marked Added so TableSave sends every remaining row. For example,
            ' three loaded rows with one edited are all sent as Added; deleted rows are skipped.
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_spRecordItem_Save"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@SessionID", SessionID)
        ' These parameters name a source column, so TableSave fills them from each row of
        ' ItemData.
        SVR.SqlParaAdd("@CardID", SqlDbType.VarChar, 15, "CardID")
        SVR.SqlParaAdd("@InvQty", SqlDbType.Decimal, 18, "InvQty")
        SVR.SqlParaAdd("@FaAmt", SqlDbType.Decimal, 18, "FaAmt")
        SVR.SqlParaAdd("@DepAmt", SqlDbType.Decimal, 18, "DepAmt")
        SVR.SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
        SVR.SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
        Return SVR.TableSave(ItemData)
    End Function
    Public Function ItemNew() As DataRow
        Dim rsT As DataRow = ItemData.NewRow
        With rsT
            .Item("CardID") = ""
            .Item("AssetID") = ""
            ' A new line starts with a quantity of 1 and zero amounts; it is added to ItemData
            ' immediately.
            .Item("InvQty") = 1
            .Item("FaAmt") = 0
            .Item("DepAmt") = 0
            .Item("Remark") = ""
            .Item("iRow") = 1
        End With
        ItemData.Rows.Add(rsT)
        ItemNew = rsT
    End Function
    '获取有效新增单据，本日盘点的，或上次盘点的盘盈数
    Public Sub ItemGet()
        Dim rsT As DataRow = ListPosition()
        Dim SVR As JS_SqlSvr = JS_Common.JS_SVR
        SVR.SqlCmdType = CommandType.StoredProcedure
        SVR.SqlText = "FA_spRecordItem_Get"
        SVR.SqlParaClear()
        SVR.SqlParaAdd("@DepartID", rsT("DepartID"))
        SVR.SqlParaAdd("@RecordDate", rsT("RecordDate"))
        SVR.SqlParaAdd("@iData", rsT("iData"))
        ' The server builds the detail set from the header's department, date and iData,
        ' discarding any lines already in ItemData.
        ItemData = SVR.ReturnDataTable
        SVR = Nothing
        ' Nulls are cleared after the whole table is replaced, so later reads of these columns do
        ' not meet DBNull.
        JS_Data.JS_FixNull(ItemData)
    End Sub
#End Region

End Class
