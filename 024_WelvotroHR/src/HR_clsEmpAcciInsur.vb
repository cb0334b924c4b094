' Holds one employee's accident-insurance rows in ListData, shown to bound controls through
' ListBind, and reads, saves, deletes and checks them through the shared JS_SVR object. EmpRowID
' must be set before ListLoad, ListSave and ListExists, which send it as @EmpRowID. ListPosition
' picks the row the other methods act on, while ListRead and ListWrite move values between
' controls and that row. Each database call clears old parameters before adding its own.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class HR_clsEmpAcciInsur
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte

    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource

    Public Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' 讀取資料
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAcciInsur_Get" '讀取資料
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ' The result replaces ListData outright, dropping any rows added before, and rebinding
            ' refreshes the controls; ListCount returns 0 if the result is Nothing.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' 新增資料
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim jsRow As DataRow = ListData.NewRow
        JS_FixNull(jsRow)
        ListData.Rows.Add(jsRow)
        ' AcceptChanges marks the new row Unchanged instead of Added, and MoveLast makes it the
        ' current item when the view is unsorted.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        Return jsRow
    End Function

    ''' <summary>
    ''' 複製資料
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim jsRow As DataRow = JS_CopyRow(ListData, ListBind.Position)
        ' Blanking RowID keeps the copy from carrying the source row's key into ListExists and
        ' ListSave; ListRead then refreshes the controls from it.
        jsRow("RowID") = ""
        ListBind.MoveLast()
        ListRead()
        Return jsRow
    End Function


    ''' <summary>
    ''' 刪除資料
    ''' </summary>
    Public Function ListDel() As Boolean
        ' Deletes only on the server; the row stays in ListData until ListLoad runs again.
        Dim jsRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAcciInsur_Del" '刪除資料
            .SqlParaClear()
            .SqlParaAdd("@RowID", jsRow("RowID"))
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' 儲存資料
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim jsRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpAcciInsur_Save" '儲存資料
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", jsRow("RowID"))
            .SqlParaAdd("@ObjectID", jsRow("ObjectID"))
            .SqlParaAdd("@InsurFee", jsRow("InsurFee"))
            .SqlParaAdd("@Date1", jsRow("Date1"))
            .SqlParaAdd("@Date2", jsRow("Date2"))
            .SqlParaAdd("@Remark1", jsRow("Remark1"))
            .SqlParaAdd("@Remark2", jsRow("Remark2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Dim jsTable As DataTable = .ReturnDataTable
            ' RowID and IsReturn are read from the first result row: the returned RowID is stored
            ' in the current row before ListWrite pushes control values into it, and IsReturn
            ' becomes the result, while no table or no rows gives False.
            If jsTable IsNot Nothing AndAlso jsTable.Rows.Count > 0 Then
                jsRow("RowID") = jsTable.Rows(0)("RowID")
                ListWrite()
                Return CBool(jsTable.Rows(0)("IsReturn"))
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' 檢查資料
    ''' </summary>
    Public Function ListExists() As Boolean
        ' ListWrite runs first so a Date1 typed into a control reaches the row before the check.
        ListWrite()
        Dim jsRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' True when another row of this employee has exactly this Date1; RowID<>@RowID keeps
            ' the edited row from matching itself.
            .SqlText = "SELECT EmpRowID " _
                         & "FROM HR_tblEmpAcciInsur " _
                         & "WHERE ((EmpRowID=@EmpRowID) AND (Date1=@Date1) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", jsRow("RowID"))
            .SqlParaAdd("@Date1", jsRow("Date1"))
            Dim jsTable As DataTable = .ReturnDataTable
            If jsTable IsNot Nothing AndAlso jsTable.Rows.Count > 0 Then
                Return True
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' 取得資料所在列
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim jsRow As DataRow
        ' With no current item, as in an empty list, a blank detached row is returned that is
        ' never added to ListData.
        If ListBind.Position < 0 Then
            jsRow = ListData.NewRow
            JS_FixNull(jsRow)
        Else
            jsRow = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges commits pending deletions so deleted rows leave the table, then the
            ' lookup repeats on whatever item is current afterwards.
            If jsRow.RowState = DataRowState.Deleted OrElse _
                   jsRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                jsRow = ListPosition()
            End If
        End If
        Return jsRow
    End Function

    ''' <summary>
    ''' 顯示資料
    ''' </summary>
    Public Sub ListRead()
        ' EndEdit commits the current item's pending edit, then every binding reloads its control
        ' from the data; ListWrite does the reverse, copying control values into the row.
        ListBind.EndEdit()
        For Each jsBind As Binding In ListBind.CurrencyManager.Bindings
            jsBind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' 寫入資料
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each jsBind As Binding In ListBind.CurrencyManager.Bindings
            jsBind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' 取得資料總數
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        End If
        Return ListData.Rows.Count
    End Function

End Class
