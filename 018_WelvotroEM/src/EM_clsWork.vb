' Manages work records as a bound list (ListData shown through ListBind) plus two child tables,
' DetailData and ItemData, all loaded and saved through stored procedures on JS_SVR. ListPosition
' resolves the current list row, and nearly every other method reads that row's WorkID, so the
' binding position must be on the intended record before detail or item calls. ListLoad and
' ListImp replace the list table and rebind it, while ListEdit refreshes only the current row in
' place. SessionID, MenuID and iSave are sent to the save and delete procedures, and iSave also
' controls whether ListExists queries at all.
Option Compare Text

Imports Welvotro.Libs

Public Class EM_clsWork
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte

    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource

    Public Property DetailData As DataTable = New DataTable
    Public Property ItemData As DataTable = New DataTable
#Region "共享INVT,CA 部分"

#Region "列表区"
    ''' <summary>
    ''' The where text goes to the find procedure as a single parameter. With IsTemp, only the first
    ''' returned row is merged into the current row by JS_UpdateRow on WorkID, and an empty result
    ''' leaves the row untouched. Otherwise the whole list table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)

            If IsTemp = True Then
                Dim dt As DataTable = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition(), "WorkID")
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

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled, so a WorkID of A'B becomes 'A''B' inside the literal.
        Dim where As String = " WHERE (WorkID='" & Replace(dr("WorkID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' MoveLast makes the added row current, so ListPosition and the bound controls that ListRead
    ''' refreshes point at it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow

        dr = ListData.NewRow
        JS_FixNull(dr)
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim drSvr As DataRow = ListPosition()
        Dim drNew As DataRow = ListData.NewRow
        JS_FixNull(drNew)
        JS_CopyRow(drSvr, drNew)

        With drNew
            ' Clearing WorkID and unlocking lets the copy be saved as a separate record instead of
            ' overwriting or inheriting the lock of its source.
            .Item("WorkID") = ""
            .Item("IsLocked") = 0

        End With
        ListData.Rows.Add(drNew)
        ListBind.MoveLast()
        ListRead()

        Return drNew
    End Function

    ''' <summary>
    ''' Deletes on the server by the current WorkID and returns the ExecNonTrans result; the row is
    ''' not removed from ListData here.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@WorkID", dr("WorkID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Parameter values come straight from the current row, so edits still sitting in bound
    ''' controls are only sent if they were written back to the row first, for example with
    ''' ListWrite.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Save"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", dr("WorkID"))
            .SqlParaAdd("@WorkName1", dr("WorkName1"))
            .SqlParaAdd("@WorkName2", dr("WorkName2"))
            .SqlParaAdd("@ModelID", dr("ModelID"))
            .SqlParaAdd("@CycleDay", dr("CycleDay"))
            .SqlParaAdd("@CycleHour", dr("CycleHour"))
            .SqlParaAdd("@iAlert", dr("iAlert"))
            .SqlParaAdd("@iWork", dr("iWork"))
            .SqlParaAdd("@Symbol", dr("Symbol"))
            .SqlParaAdd("@IsLocked", dr("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)

            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListRef() As Boolean 'True--代表单据已使用，不能删除。False--代表该单据尚未被使用，可以删除。
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Ref"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", dr("WorkID"))
            Dim dt As DataTable = .ReturnDataTable
            ' Only the first result row is read: a RefCounted of 3 returns True (in use), 0
            ' returns False.
            If dt.Rows(0).Item("RefCounted") > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    Public Function ListExists() As Boolean
        ' Any iSave other than 2 returns False without touching the database.
        If iSave <> 2 Then Return False

        Dim dr As DataRow = ListPosition()
        Dim dt As DataTable = New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT WorkID FROM EM_tblWork WHERE (WorkID=@WorkID)"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", dr("WorkID"))
            dt = .ReturnDataTable
        End With

        If (dt IsNot Nothing AndAlso dt.Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces the whole list with the procedure's result for the current login and output name,
    ''' then rebinds.
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWork_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' With no current position, a new detached row prepared by JS_FixNull is returned; it is never
    ''' added to ListData. If the current row is deleted or detached, AcceptChanges commits pending
    ''' deletions so the binding moves on, and the call repeats against the new position.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow

        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If

        Return dr
    End Function

    ''' <summary>
    ''' EndEdit commits any pending row edit before each binding re-reads the data into its control.
    ''' </summary>
    Public Sub ListRead()
        Dim c As Binding
        ListBind.EndEdit()
        For Each c In ListBind.CurrencyManager.Bindings
            c.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Reverse of ListRead: pushes control values into the current data row.
    ''' </summary>
    Public Sub ListWrite()
        Dim c As Binding
        ListBind.EndEdit()
        For Each c In ListBind.CurrencyManager.Bindings
            c.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when ListBind is Nothing rather than failing.
    ''' </summary>
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    ''' <summary>
    ''' The report is chosen by MenuID and filtered to the current WorkID.
    ''' </summary>
    Public Sub ListPrint()
        Dim dr As DataRow = ListPosition()
        Dim para As New JS_ParaFR
        With para
            .ReportID = MenuID
            .EntryID = dr("WorkID")
        End With
        FR.FR_MenuFR.ReportShow(para)
    End Sub

#End Region

#Region "明细区"
    ''' <summary>
    ''' Replaces DetailData with the rows for the current WorkID; IsTemp is always 0 here.
    ''' </summary>
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWorkDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", dr("WorkID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Unchanged rows are marked Added so TableSave sends every live row, not just edited ones.
    ''' iRow is renumbered from the table index, and deleted rows still occupy an index, so deleting
    ''' the second of three rows yields 1 and 3.
    ''' </summary>
    Public Function DetailSave() As Boolean
        Dim dr As DataRow = ListPosition()

        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
            DetailData.Rows(i).Item("iRow") = i + 1
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWorkDetail_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@WorkID", dr("WorkID"))
            ' Parameters given a column name are filled per row by TableSave, while SessionID and
            ' WorkID stay the same for every row.
            .SqlParaAdd("@ServiceID", SqlDbType.VarChar, 20, "ServiceID")
            .SqlParaAdd("@StructureID", SqlDbType.VarChar, 20, "StructureID")
            .SqlParaAdd("@iStaff", SqlDbType.TinyInt, 18, "iStaff")
            .SqlParaAdd("@Duration", SqlDbType.Decimal, 18, "Duration")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")

            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' iStaff defaults to 1. iRow is the table count plus one, deleted rows included, so with 3
    ''' rows the new one gets 4; DetailSave renumbers anyway.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim drNew As DataRow = DetailData.NewRow
        JS_FixNull(drNew)
        With drNew
            .Item("iStaff") = 1
            .Item("iRow") = DetailData.Rows.Count + 1
        End With
        DetailData.Rows.Add(drNew)
        Return drNew
    End Function

    ''' <summary>
    ''' Replaces DetailData with imported rows for JS_OutputName, independent of the current WorkID.
    ''' </summary>
    Public Sub Excel_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWorkDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
    End Sub
#End Region

#Region "规格区"
    ''' <summary>
    ''' Same pattern as DetailLoad, filling ItemData for the current WorkID.
    ''' </summary>
    Public Sub ItemLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWorkItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@WorkID", dr("WorkID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Loads items by SessionID alone, not by the current WorkID.
    ''' </summary>
    Public Sub ItemGet()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWorkItem_Get"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            ItemData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Unchanged rows are marked Added so the whole item set is resent; unlike DetailSave, no row
    ''' numbering is applied.
    ''' </summary>
    Public Function ItemSave() As Boolean
        Dim dr As DataRow = ListPosition()

        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spWorkItem_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@WorkID", dr("WorkID"))
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@StructureID", SqlDbType.VarChar, 20, "StructureID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Adds an empty row with only the JS_FixNull defaults; the caller fills the item fields.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim drNew As DataRow = ItemData.NewRow()
        JS_FixNull(drNew)
        ItemData.Rows.Add(drNew)
        Return drNew
    End Function

#End Region
#End Region

End Class
