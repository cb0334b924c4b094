' Keeps shift-list rows for a form. ListLoad fills ListData from HA_spShiftList_Find and points
' ListBind at it. ListRead and ListWrite move values between ListBind's bindings and the data, and
' ListSave sends the row returned by ListPosition to HA_spShiftList_Save. MenuID should be set
' before saving because it is passed to the procedure.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Welvotro.Libs


Public Class HA_clsShiftList

    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource


    Public Property MenuID As String

    '-----------------------------------------------------------------------------
    ' 清單讀取
    '-----------------------------------------------------------------------------
    Public Sub ListLoad(ByVal _Where As String)

        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spShiftList_Find"

            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            ' Each load replaces ListData with a new table. ListBind is kept and re-pointed, so
            ' any other reference to the old table stops following the list.
            ListData = .ReturnDataTable

            ListBind.DataSource = ListData
        End With
    End Sub

    '-----------------------------------------------------------------------------
    ' 確認存檔
    '-----------------------------------------------------------------------------
    Public Function ListSave() As Boolean

        ' When the list is empty, this is a new, unattached row built from ListData's schema, and
        ' its column values (DBNull unless the columns have defaults) are what get sent.
        Dim DrNow As DataRow = ListPosition()

        With JS_SVR

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HA_spShiftList_Save"

            .SqlParaClear()
            .SqlParaAdd("@ShiftID", DrNow("ShiftID"))
            .SqlParaAdd("@AuditID", DrNow("AuditID"))
            .SqlParaAdd("@ShiftHour", DrNow("ShiftHour"))
            .SqlParaAdd("@Time1", DrNow("Time1"))
            .SqlParaAdd("@Time2", DrNow("Time2"))
            .SqlParaAdd("@Time3", DrNow("Time3"))
            .SqlParaAdd("@Time4", DrNow("Time4"))
            .SqlParaAdd("@IsDenyOT", DrNow("IsDenyOT"))
            ' CreatorID comes from the logged-in user, not from the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)

            Return .ExecNonQuery
        End With
    End Function

    '-----------------------------------------------------------------------------
    ' 連結資料讀取
    '-----------------------------------------------------------------------------
    Public Sub ListRead()

        Dim BindObj As Binding

        ' EndEdit first commits any pending edit on the current item. ReadValue then refreshes
        ' each bound control from the data source.
        ListBind.EndEdit()

        For Each BindObj In ListBind.CurrencyManager.Bindings

            BindObj.ReadValue()

        Next

    End Sub

    '-----------------------------------------------------------------------------
    ' 連結資料寫入
    '-----------------------------------------------------------------------------
    Public Sub ListWrite()

        Dim BindObj As Binding

        ListBind.EndEdit()

        For Each BindObj In ListBind.CurrencyManager.Bindings

            ' WriteValue only pushes control values into the bound row. Nothing reaches the
            ' database until ListSave runs.
            BindObj.WriteValue()

        Next


    End Sub

    '-----------------------------------------------------------------------------
    ' 取資料列
    '-----------------------------------------------------------------------------
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then Return ListData.NewRow

        Dim DrNow As DataRow = CType(ListBind.Current, DataRowView).Row

        ' A current row that is Deleted or Detached cannot be read. AcceptChanges removes deleted
        ' rows from the table, and also marks every added or modified row as unchanged. The lookup
        ' then runs again on the new current item.
        If DrNow.RowState = DataRowState.Deleted OrElse
            DrNow.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If

        Return DrNow
    End Function
    '-----------------------------------------------------------------------------
    ' 資料筆數
    '-----------------------------------------------------------------------------
    Public Function ListCount() As Integer
        ' Guards against ListData having been set to Nothing, reporting zero rows in that case.
        If ListData Is Nothing Then Return 0

        Return ListData.Rows.Count
    End Function
End Class
