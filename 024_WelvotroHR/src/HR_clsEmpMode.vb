' Keeps the mode rows of one employee, identified by EmpRowID. ListLoad reads them into ListData
' for ListBind, and ListAdd or ListCopy create rows locally. ListSave and ListDel send only the
' current row, as chosen by ListPosition, to stored procedures. The save also passes the iSave
' flag and the logged-in user's ID. ListRead and ListWrite sync the controls bound to ListBind
' with that current row.
Imports Welvotro.Libs

Public Class HR_clsEmpMode

    Property EmpRowID As String
    Property EmpID As String
    Property EmpName As String
    Property iSave As Byte

    Property ListData As New DataTable
    Property ListBind As New BindingSource

    Sub New()
        ListData = New DataTable
        ListBind = New BindingSource
    End Sub

    Sub ListLoad() 'ListData可接收写入的
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpMode_Get" '存储过程

            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ListData = .ReturnDataTable
        End With

        ListBind.DataSource = ListData

    End Sub

    Function ListAdd() As DataRow
        Dim oRow As DataRow

        oRow = ListData.NewRow
        JS_FixNull(oRow)
        ' New rows start with BonusHour 1 instead of the JS_FixNull result.
        oRow("BonusHour") = 1

        ListData.Rows.Add(oRow)
        ' Commits all of ListData, which also removes rows that were deleted earlier.
        ListData.AcceptChanges()

        ListBind.MoveLast()

        Return oRow
    End Function
    Function ListCopy() As DataRow
        ' Copies the row at the current position of ListBind.
        Dim oRow As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)

        ' RowID is blanked so that ListSave, which sends it as @RowID, does not carry the source
        ' row's key.
        oRow("RowID") = ""

        ListBind.MoveLast()   '然后才能保存

        ' The copy is now current, and ListRead refreshes the bound controls so they show its
        ' values.
        ListRead()

        Return oRow
    End Function

    Function ListDel() As Boolean

        ' With no current position this is a blank row, so @RowID comes from NewRow and
        ' JS_FixNull.
        Dim oRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpMode_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", oRow("RowID"))

            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' Sends the current row's fields one by one, not through TableSave, so only that row is saved.
    ''' </summary>
    Function ListSave() As Boolean


        Dim oRow As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpMode_Save"

            .SqlParaClear()
            .SqlParaAdd("@RowID", oRow("RowID"))
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@KindID", oRow("KindID"))
            .SqlParaAdd("@Date1", oRow("Date1"))
            .SqlParaAdd("@Date2", oRow("Date2"))
            .SqlParaAdd("@ShiftID", oRow("ShiftID"))
            .SqlParaAdd("@TimeID", oRow("TimeID"))
            .SqlParaAdd("@BonusHour", oRow("BonusHour"))
            .SqlParaAdd("@Remark", oRow("Remark"))
            ' Records the logged-in user from JS_LoginID as @CreatorID.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonTrans()
        End With

    End Function

    ''' <summary>
    ''' Returns ListBind's current row, or a fresh detached row when the position is below zero. A
    ''' deleted or detached current row makes ListData accept changes and the lookup repeat.
    ''' </summary>
    Function ListPosition() As DataRow
        Dim oRow As DataRow
        If ListBind.Position < 0 Then
            oRow = ListData.NewRow
            JS_FixNull(oRow)
        Else
            oRow = CType(ListBind.Current, DataRowView).Row
            If oRow.RowState = DataRowState.Deleted OrElse oRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                oRow = ListPosition()
            End If
        End If

        Return oRow
    End Function

    Sub ListRead()
        ' Commits the pending edit, then reloads every control bound through ListBind's
        ' CurrencyManager from the data.
        ListBind.EndEdit()
        For Each oBind As Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            oBind.ReadValue()
        Next
    End Sub

    Sub ListWrite()
        ' Commits the pending edit, then writes every bound control's value back into the current
        ' row.
        ListBind.EndEdit()
        For Each oBind As Windows.Forms.Binding In ListBind.CurrencyManager.Bindings
            oBind.WriteValue()
        Next
    End Sub

    Function ListCount() As Integer
        ' A missing ListData counts as 0 rows instead of raising an error.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function


End Class
