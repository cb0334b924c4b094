' Keeps bank account records in ListData, shows them to bound controls through ListBind, and reads
' and writes them through stored procedures on the shared JS_Common.JS_SVR object. Each database
' call sets the command type, the text and a freshly cleared parameter list before it runs,
' because every call reuses that one object. Save, delete, edit and the existence check all act on
' the row that ListPosition returns, so the caller must put ListBind on the intended row first.
' ListRead and ListWrite move values between that row and the bound controls.
Imports Welvotro.Libs

Public Class CL_clsBankAcno
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' Runs the find procedure with the caller's WHERE text. IsTemp chooses between replacing the
    ''' whole list and refreshing only the current row.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spBankAcno_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim TempData As New DataTable
                TempData = .ReturnDataTable
                ' An empty or Nothing result leaves the current row unchanged. Otherwise the first
                ' returned row goes to JS_UpdateRow together with the current row and the key
                ' column name.
                If TempData IsNot Nothing AndAlso TempData.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(TempData.Rows(0), ListPosition(), "BankAcnoID")
                End If
            Else
                ' ListBind must be rebound after ListData is replaced, or it keeps showing the
                ' previous table.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim Wr As DataRow = ListPosition()
        ' Single quotes are doubled, so an ID such as O'K ends up as 'O''K' inside the literal.
        Dim shWhere As String = " WHERE (BankAcnoID='" & Replace(Wr!BankAcnoID.ToString(), "'", "''") & "')"
        ListQuery(shWhere, True)
    End Sub

    Public Function ListAdd() As DataRow
        ' A new row gets empty strings, today's date and IsLocked 0, so these columns do not start
        ' as DBNull.
        Dim R As DataRow = ListData.NewRow
        With R
            !BankAcnoID = ""
            !CodeID = ""
            !BankNo = ""
            !BankName = ""
            !BankBranch = ""
            !BankAddress = ""
            !BankCity = ""
            !OwnerName = ""
            !OwnerCode = ""
            !OwnerAddr = ""
            !OwnerTel = ""
            !ContractNo = ""
            !ContractDate = Today
            !IsLocked = 0
        End With
        ListData.Rows.Add(R)
        ' MoveLast selects the row just appended at the end. ListRead then pushes its blank values
        ' into the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListCopy() As DataRow
        Dim R As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With R
            !IsLocked = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListDel() As Boolean
        Dim Wr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spBankAcno_Del"
            .SqlParaClear()
            .SqlParaAdd("@BankAcnoID", Wr!BankAcnoID)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim Wr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spBankAcno_Save"
            .SqlParaClear()
            .SqlParaAdd("@BankAcnoID", Wr!BankAcnoID)
            .SqlParaAdd("@CodeID", Wr!CodeID)
            .SqlParaAdd("@BankNo", Wr!BankNo)
            .SqlParaAdd("@BankName", Wr!BankName)
            .SqlParaAdd("@BankBranch", Wr!BankBranch)
            .SqlParaAdd("@BankCity", Wr!BankCity)
            .SqlParaAdd("@BankAddress", Wr!BankAddress)
            .SqlParaAdd("@OwnerName", Wr!OwnerName)
            .SqlParaAdd("@OwnerCode", Wr!OwnerCode)
            .SqlParaAdd("@OwnerAddr", Wr!OwnerAddr)
            .SqlParaAdd("@OwnerTel", Wr!OwnerTel)
            .SqlParaAdd("@ContractNo", Wr!ContractNo)
            .SqlParaAdd("@ContractDate", Wr!ContractDate)
            .SqlParaAdd("@IsLocked", Wr!IsLocked)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' The procedure receives iSave along with the row, so set it before calling.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function

    Public Sub ListDataImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spBankAcno_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The import result replaces the whole list and is rebound, so any unsaved local rows
            ' are dropped from view.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' Only iSave = 2 runs the key lookup. Any other value returns False without querying.
        If iSave <> 2 Then Return False
        Dim Wr As DataRow = ListPosition()
        Dim shData As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT BankAcnoID FROM CL_tblBankAcno WHERE (BankAcnoID=@BankAcnoID)"
            .SqlParaClear()
            .SqlParaAdd("@BankAcnoID", Wr!BankAcnoID)
            shData = .ReturnDataTable
        End With
        If shData.Rows.Count > 0 Then Return True
        Return False
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit on the current item before each binding rereads its
        ' value into its control.
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bd As Binding In ListBind.CurrencyManager.Bindings
            bd.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' With no rows, a detached blank row comes back, so callers read empty fields instead of
        ' failing on Current.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim Data As DataRow = CType(ListBind.Current, DataRowView).Row
        If (Data.RowState = DataRowState.Deleted) OrElse (Data.RowState = DataRowState.Detached) Then
            ' AcceptChanges removes rows marked Deleted, and then the current item is looked up
            ' again.
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return Data
    End Function

    Public Function ListCount() As Integer
        ' Counts raw table rows, including rows still marked Deleted, and returns 0 when the table
        ' is Nothing.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    Public Sub ListPrint()
        Dim pv As New JS_ParaFR
        With pv
            .ReportID = "CLB"
        End With
        ' The parameter object carries only the report code "CLB".
        FR.MenuFR.ReportShow(pv)
    End Sub

End Class
