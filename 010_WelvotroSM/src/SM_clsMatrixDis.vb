' Keeps a list of matrix discount records with two detail tables, items and objects, and runs
' every load, save, delete, import and print through stored procedures on the shared JS_SVR
' command object. Master rows live in ListData and are shown through ListBind. Most master
' operations act on the row that ListPosition returns for the binding's current position. ItemLoad
' fills both detail tables for that row's MRowID. Each detail table is saved on its own, tagged
' with SessionID, which ListSave and the print procedure also receive. Every call resets JS_SVR's
' command type, text and parameters before it runs.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class SM_clsMatrixDis
    ''' <summary>
    ''' Mã phiên làm việc (dùng cho nhiều màn hình cùng phiên)
    ''' </summary>
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property Trans As Libs.JS_clsTrans

#Region "Master data"

    ''' <summary>
    ''' Data của bảng Voucher (Master)
    ''' </summary>
    Public Property ListData As New DataTable

    ''' <summary>
    ''' BindingSource tương ứng với ListData
    ''' </summary>
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' With isTemp False the query result replaces ListData and is rebound to ListBind, so unsaved
    ''' rows in the old table are dropped. With isTemp True only the first returned row is used: it
    ''' is passed to JS_UpdateRow with the current row and the key column MRowID.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDis_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dtTemp As DataTable = .ReturnDataTable
                ' An empty or missing result leaves the current row as it was.
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then JS_Data.JS_UpdateRow(dtTemp.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If

        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim drM = ListPosition()
        ' Single quotes are doubled so the key stays inside the SQL literal; a key a'b becomes
        ' 'a''b'.
        Dim where As String = " WHERE (Q.MRowID='" & Replace(drM("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' Adds a row with defaults for branch, apply and calc codes and today's dates. MoveLast makes
    ''' it current, so later calls to ListPosition and ListSave act on it. ListRead then refreshes
    ''' the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim drNew As DataRow
        drNew = ListData.NewRow
        JS_Data.JS_FixNull(drNew)
        With drNew
            .Item("BranchID") = JS_BranchID
            .Item("ApplyID") = "M01"
            .Item("CalcID") = "C01"
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            ' iApp is 1 when Trans.IsApp is true, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)

            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drNew)
        ListBind.MoveLast()
        ListRead()
        Return drNew
    End Function



    ''' <summary>
    ''' Copies every column of the current row into a new row, then blanks MRowID and MatrixID so
    ''' the copy carries no key of its source. Branch, iApp and creator are reset to the current
    ''' session's values.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim drM = ListPosition()
        Dim drCopy = ListData.NewRow
        JS_Data.JS_FixNull(drM)
        JS_Data.JS_CopyRow(drM, drCopy)
        With drCopy
            .Item("MRowID") = ""
            .Item("MatrixID") = ""
            .Item("BranchID") = JS_BranchID

            .Item("iApp") = IIf(Trans.IsApp, 1, 3)

            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drCopy)
        ListBind.MoveLast()
        ListRead()
        Return drCopy
    End Function

    ''' <summary>
    ''' Only runs the server delete for the current row's MRowID and returns its result. The row
    ''' stays in ListData until the list is reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean

        Dim drM = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDis_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", drM("MRowID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Sends the current row's fields plus iSave and SessionID. The first returned row supplies the
    ''' MRowID, which is written back into the row so a new record gets its server key for later
    ''' ItemLoad or ListEdit calls. It also supplies the IsReturn result. With no returned rows the
    ''' method returns False and the row is left unchanged.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr As DataRow
        dr = ListPosition()
        Dim dtReturn As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDis_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@MatrixID", dr("MatrixID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@ApplyID", dr("ApplyID"))
            .SqlParaAdd("@CalcID", dr("CalcID"))
            .SqlParaAdd("@Date1", dr("Date1"))
            .SqlParaAdd("@Date2", dr("Date2"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iDec", dr("iDec"))
            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dtReturn = .ReturnDataTable
        End With
        If dtReturn IsNot Nothing AndAlso dtReturn.Rows.Count > 0 Then
            dr("MRowID") = dtReturn.Rows(0)("MRowID")
            ListRead()
            Return dtReturn.Rows(0)("IsReturn")
        End If
        Return False
    End Function

    ''' <summary>
    ''' When nothing is current (Position is -1, as with an empty list), returns a new row with
    ''' nulls filled in, so callers can read columns without checks. That row is never added to
    ''' ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If Me.ListBind.Position < 0 Then
            dr = ListData.NewRow
            Libs.JS_Data.JS_FixNull(dr)
        Else
            dr = CType(Me.ListBind.Current, DataRowView).Row
            ' AcceptChanges removes deleted rows from ListData. It also
            ' commits every pending change in ListData, and the recursive call runs the same
            ' check.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                Me.ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function

    ''' <summary>
    ''' EndEdit commits the pending edit on the current item, then each binding reloads its control
    ''' from the data.
    ''' </summary>
    Public Sub ListRead()
        Dim Bind As Binding
        Me.ListBind.EndEdit()
        For Each Bind In Me.ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: each binding pushes its control's value into the data.
    ''' </summary>
    Public Sub ListWrite()
        Dim Bind As Binding
        Me.ListBind.EndEdit()
        For Each Bind In Me.ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub


    ''' <summary>
    ''' Counts the rows visible through ListBind, not ListData.Rows.
    ''' </summary>
    Public Function ListCount() As Integer
        If Me.ListBind Is Nothing Then Return 0
        Return (Me.ListBind.Count)
    End Function


    ''' <summary>
    ''' The print procedure prepares output for this session first. The report, identified by
    ''' TransID, is shown only if that call succeeds.
    ''' </summary>
    Public Sub ListPrint()
        If (RunSP() = False) Then Exit Sub
        Dim pv As Libs.JS_ParaFR = New Libs.JS_ParaFR()
        pv.ReportID = Trans.TransID

        FR.FR_MenuFR.ReportShow(pv)

    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtMatrixDis"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#End Region


#Region "Item"


    ''' <summary>
    ''' Data của bảng Item (Detail)
    ''' </summary>
    Public Property ItemData As New DataTable

    ''' <summary>
    ''' Load data of Item
    ''' </summary>
    Public Sub ItemLoad()
        ' Both detail tables are replaced in full with the rows for the current master MRowID.
        ' IsTemp is 0 in both calls.
        Dim dr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDisItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
            .SqlText = "SM_spMatrixDisObj_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ObjData = .ReturnDataTable
        End With
    End Sub


    ''' <summary>
    ''' Save Data Detail
    ''' </summary>
    Public Function ItemSave() As Boolean
        'Kiem tra Insert
        Dim i As Integer
        ' Unchanged rows are marked Added, so TableSave receives every surviving row, not only
        ' edited ones. Modified and Added rows keep their state, and Deleted rows are skipped.
        ' Example: with rows loaded, edited and untouched, the edited row stays Modified and the
        ' untouched row becomes Added.
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            Else
                If ItemData.Rows(i).RowState = DataRowState.Unchanged Then
                    ItemData.Rows(i).SetAdded()
                End If
                ItemData.Rows(i).EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDisItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names a source column, so TableSave fills it from every row of
            ' ItemData. The number is the parameter size.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@UnitDis1", SqlDbType.Decimal, 18, "UnitDis1")
            .SqlParaAdd("@UnitDis2", SqlDbType.Decimal, 18, "UnitDis2")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")
            .SqlParaAdd("@PerDis", SqlDbType.Decimal, 18, "PerDis")
            Return .TableSave(ItemData)
        End With
    End Function


    ''' <summary>
    ''' Thêm data dòng mới
    ''' </summary>
    Public Function ItemNew() As DataRow
        ' Appends a blank row with nulls filled in and returns it for the caller to populate.
        Dim drNew As DataRow
        drNew = ItemData.NewRow
        JS_Data.JS_FixNull(drNew)
        ItemData.Rows.Add(drNew)
        Return drNew
    End Function

    ''' <summary>
    ''' ItemData is replaced by the import procedure's result for JS_OutputName. ItemSave later
    ''' marks its unchanged rows as Added.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDisItem_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
        End With
    End Sub

#End Region


#Region "Obj"

    ''' <summary>
    ''' Data của bảng Obj (Detail)
    ''' </summary>
    Public Property ObjData As New DataTable


    ''' <summary>
    ''' Save Data Detail
    ''' </summary>
    Public Function ObjSave() As Boolean
        'Kiem tra Insert
        Dim i As Integer
        ' Uses the same state preparation as ItemSave, so every non-deleted object row reaches
        ' TableSave.
        For i = 0 To ObjData.Rows.Count - 1
            If ObjData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            Else
                If ObjData.Rows(i).RowState = DataRowState.Unchanged Then
                    ObjData.Rows(i).SetAdded()
                End If
                ObjData.Rows(i).EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDisObj_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' ObjectID is the only column taken from each row; SessionID is the same for all rows.
            .SqlParaAdd("@ObjectID", SqlDbType.VarChar, 25, "ObjectID")

            Return .TableSave(ObjData)
        End With
    End Function


    ''' <summary>
    ''' Thêm data dòng mới
    ''' </summary>
    Public Function ObjNew() As DataRow
        ' Appends a blank object row with nulls filled in and returns it.
        Dim drNew As DataRow
        drNew = ObjData.NewRow
        JS_Data.JS_FixNull(drNew)
        ObjData.Rows.Add(drNew)
        Return drNew
    End Function

    ''' <summary>
    ''' ObjData is replaced by the import result for JS_OutputName, and any rows not yet saved are
    ''' dropped.
    ''' </summary>
    Public Sub ObjExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixDisObj_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ObjData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
