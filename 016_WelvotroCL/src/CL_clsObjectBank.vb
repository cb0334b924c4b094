' Manages the bank accounts of one object, keyed by the caller-set ObjectID, in a DataTable bound
' through ListBind and synced via stored procedures on the shared JS_Common.JS_SVR object.
' ObjectID and the other Object properties must be set before ListLoad, ListAdd and ListSave,
' since they supply the query key, the new-row defaults and the saved owner ID. The delete and
' save calls act on the row ListPosition returns.
Imports Welvotro.Libs
Public Class CL_clsObjectBank
    Public Property ObjectID As String
    Public Property ObjectText As String
    Public Property ObjectAddr As String
    Public Property ObjectCode As String
    Public Property ObjectTel As String
    Public Property iSave As Byte
    Public Property ListData() As New DataTable
    Public Property ListBind() As New System.Windows.Forms.BindingSource
    '查询数据
    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectBank_Get"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            ' Replaces ListData with the accounts for ObjectID and rebinds ListBind to the new
            ' table.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData()
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim _DR As DataRow = ListData.NewRow
        With _DR
            ' Each new row gets a fresh key from JS_NewID, and its owner columns are prefilled
            ' from the Object properties, e.g. OwnerName from ObjectText; the row starts as
            ' default and unlocked.
            .Item("MRowID") = JS_Funs.JS_NewID()
            .Item("ObjectID") = ObjectID
            .Item("BankNo") = ""
            .Item("BankSwift") = ""
            .Item("BankName") = ""
            .Item("BankBranch") = ""
            .Item("BankCity") = ""
            .Item("BankAddr") = ""
            .Item("OwnerName") = ObjectText
            .Item("OwnerCode") = ObjectCode
            .Item("OwnerAddr") = ObjectAddr
            .Item("OwnerTel") = ObjectTel
            .Item("IsDefault") = True
            .Item("IsLocked") = False
        End With
        ListData.Rows.Add(_DR)
        ListBind.MoveLast()
        ListRead()
        Return _DR
    End Function
    Public Function ListDel() As Boolean
        Dim _DR As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectBank_Del"
            .SqlParaClear()
            ' Deletes by MRowID on the server only; the local row stays until it is removed or
            ' reloaded.
            .SqlParaAdd("@MRowID", _DR("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim _DR As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectBank_Save"
            .SqlParaClear()
            ' ObjectID comes from the property, not the row, so rows are saved under whichever
            ' object is currently set.
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@MRowID", _DR("MRowID"))
            .SqlParaAdd("@BankNo", _DR("BankNo"))
            .SqlParaAdd("@BankSwift", _DR("BankSwift"))
            .SqlParaAdd("@BankName", _DR("BankName"))
            .SqlParaAdd("@BankBranch", _DR("BankBranch"))
            .SqlParaAdd("@BankCity", _DR("BankCity"))
            .SqlParaAdd("@BankAddr", _DR("BankAddr"))
            .SqlParaAdd("@OwnerName", _DR("OwnerName"))
            .SqlParaAdd("@OwnerCode", _DR("OwnerCode"))
            .SqlParaAdd("@OwnerAddr", _DR("OwnerAddr"))
            .SqlParaAdd("@OwnerTel", _DR("OwnerTel"))
            .SqlParaAdd("@IsDefault", _DR("IsDefault"))
            .SqlParaAdd("@IsLocked", _DR("IsLocked"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Runs the import procedure and returns its result without touching ListData; call ListLoad
    ''' afterwards to see the imported accounts.
    ''' </summary>
    Public Function ExcelBank() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectBank_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit before every binding refreshes its control from the data
    ''' source; ListWrite pushes the control values back instead.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        Dim _Bind As System.Windows.Forms.Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim _Bind As System.Windows.Forms.Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' An empty table yields a new detached row. A deleted or detached current row makes
        ' AcceptChanges drop deleted rows, and then the lookup repeats.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow()
        Dim _DR As DataRow
        _DR = CType(ListBind.Current, DataRowView).Row
        If _DR.RowState = DataRowState.Deleted OrElse _DR.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            _DR = ListPosition()
        End If
        Return _DR
    End Function
    Public Function ListCount() As Integer
        ' Counts the items in the binding's view.
        Return ListBind.Count
    End Function
End Class
