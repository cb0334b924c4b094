' Manages a list of cost headers and the cost lines of the current header. Each set is a DataTable
' behind a BindingSource, so bound controls follow the current row. List methods act on the row
' that ListPosition returns and call stored procedures through the shared JS_SVR object. Its
' command type, text and parameters are reset before every call. Detail lines are loaded for the
' current header's MRowID, saved with SessionID, or replaced from an import. ListSave sends iSave
' and SessionID with the header and copies the returned MRowID back into the row.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.AD

Public Class WM_clsCostUM
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource

    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        ItemBind = New BindingSource
        ItemData = New DataTable
    End Sub

#Region " M Class "
    'Load
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spCostUM_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim Tb As New DataTable
                Tb = .ReturnDataTable
                ' An empty or missing result leaves the current row unchanged.
                If Tb IsNot Nothing AndAlso Tb.Rows.Count > 0 Then JS_UpdateRow(Tb.Rows(0), ListPosition, "MRowID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub
    Sub ListEdit()
        Dim Row As DataRow = ListPosition()
        ' Single quotes in the key are doubled before it goes into the WHERE text. For example,
        ' A'1 becomes 'A''1'.
        Dim _Where As String = " WHERE (MRowID='" & Replace(Row("MRowID").ToString, "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub

    ''' <summary>
    ''' Sets one column of the current row, then refreshes the bound controls from the data.
    ''' </summary>
    Sub ListSet(ByVal _FieldName As String, ByVal _Value As Object)
        Dim Row As DataRow
        Row = ListPosition()
        Row(_FieldName) = _Value
        ListRead()
    End Sub
    Public Function ListPosition() As DataRow
        ' With nothing bound, a new detached row is returned so callers can still read and assign
        ' its columns. That row is never added to ListData.
        If ListBind.Count <= 0 Then Return ListData.NewRow

        Dim Row As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row is skipped. AcceptChanges drops deleted rows from
        ' ListData, and the lookup then retries on whatever row becomes current.
        If Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Row = ListPosition()
        End If
        Return Row
    End Function
    'Gán sang view
    Public Sub ListRead()
        ' EndEdit commits pending edits first. ReadValue then copies each bound data value into
        ' its control.
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    'Hien thi dl len view
    Public Sub ListWrite()
        ' WriteValue copies each control's value into its bound data field.
        ListBind.EndEdit()
        Dim b As Binding
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    'Them ip
    Public Function ListAdd() As DataRow
        ' The empty MRowID is replaced only when ListSave copies back the MRowID returned by the
        ' save procedure. iApp starts at 3 and iClosed at 0.
        Dim Row As DataRow = ListData.NewRow
        With Row
            .Item("MRowID") = ""
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(Row)
        ' MoveLast makes the added row current, so ListPosition, ListSave and ItemLoad act on it.
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function
    'Copy
    Public Function ListCopy() As DataRow
        ' Only Memo1 and Memo2 are carried over from the current row. Key, dates, iApp, iClosed
        ' and creator are set exactly as in ListAdd.
        Dim rowDel As DataRow = ListPosition()

        Dim Row As DataRow = ListData.NewRow
        With Row
            .Item("MRowID") = ""
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("Memo1") = rowDel.Item("Memo1")
            .Item("Memo2") = rowDel.Item("Memo2")
            .Item("iApp") = 3
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With

        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()

        Return Row
    End Function
    'Xoa
    Public Function ListDel() As Boolean
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spCostUM_Del"

            .SqlParaClear()
            ' Only the server row is deleted here. The local row stays in ListData until the
            ' caller removes it or reloads the list.
            .SqlParaAdd("@MRowID", Row("MRowID"))

            Return .ExecNonQuery
        End With
    End Function
    'Save
    Public Function ListSave() As Boolean
        Dim Row As DataRow = ListPosition()
        Dim Tb As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spCostUM_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            .SqlParaAdd("@Date1", Row("Date1"))
            .SqlParaAdd("@Date2", Row("Date2"))
            .SqlParaAdd("@Memo1", Row("Memo1"))
            .SqlParaAdd("@Memo2", Row("Memo2"))
            .SqlParaAdd("@iApp", Row("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' iSave and SessionID come from the properties, so the caller sets them before saving.
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            Tb = .ReturnDataTable
        End With

        ' The procedure returns one row with MRowID and IsReturn. The key is written into the
        ' current row, and IsReturn becomes the result. An empty result gives False.
        If Tb.Rows.Count > 0 Then
            Row("MRowID") = Tb.Rows(0)("MRowID")
            ListRead()
            Return Tb.Rows(0)("IsReturn") 'Tao luon Item
        Else
            Return False
        End If
    End Function
    'so record trong bind
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0 Else Return ListBind.Count
    End Function
    Public Sub ListPrint()
    End Sub


#End Region

#Region " D class "
    'Load
    Public Sub ItemLoad()
        ' Uses the current header's MRowID with IsTemp fixed at 0, and replaces ItemData and its
        ' binding with the result.
        Dim Row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spCostUMM_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub

    Public Function ItemSave() As Boolean
        Dim i As Integer
        ' Unchanged rows are forced to Added, so every row that is not deleted carries a pending
        ' change into TableSave, edited or not. Deleted rows keep their state.
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()

            ItemData.Rows(i).EndEdit()
        Next
        'Lưu
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spCostUMM_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' In each typed parameter the last argument names the ItemData column it is filled
            ' from, so TableSave sends one row's values per call. SessionID is the same for all
            ' rows.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")

            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNewRow() As DataRow
        ' The row is added to ItemData at once, with empty IDs, zero cost and empty remarks.
        Dim Row As DataRow = ItemData.NewRow
        With Row
            .Item("ItemID") = ""
            .Item("ColorID") = ""
            .Item("SizeID") = ""
            .Item("CostUM1") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
        End With
        ItemData.Rows.Add(Row)
        Return Row
    End Function
    'Excel
    Public Sub Excel_Load()
        ' Replaces ItemData with the import procedure's rows for JS_OutputName. JS_FixNull then
        ' runs over the newly bound table.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spCostUMM_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
        JS_FixNull(ItemData)
    End Sub
#End Region
End Class
