' Holds the bonus rows of one employee, identified by EmpRowID. ListLoad, ListSave and ListExists
' all send that ID to the database, so it must be set before loading. ListLoad replaces ListData
' and rebinds ListBind, while ListAdd and ListCopy create rows locally and move the binding to the
' end. ListPosition turns the binding's position into the row that ListSave, ListDel and
' ListExists read. All server work goes through the shared JS_Common.JS_SVR command object, which
' is reset before each call.
Imports Welvotro.Libs

Public Class HR_clsEmpBonus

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
    '实体:HR_clsEmpBonus.ListLoad
    Public Sub ListLoad()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpBonus_Get"
            .SqlParaClear()
            ' Only EmpRowID filters the result, and the returned table replaces ListData and is
            ' rebound.
            .SqlParaAdd("@EmpRowID", EmpRowID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With

    End Sub
    '实体:HR_clsEmpBonus.ListAdd
    Public Function ListAdd() As DataRow

        Dim idr As DataRow

        idr = ListData.NewRow
        JS_Data.JS_FixNull(idr)

        ListData.Rows.Add(idr)
        ' AcceptChanges marks the new row Unchanged, so the table's change tracking will not list
        ' it as Added. Only ListSave stores it.
        ListData.AcceptChanges()
        ' Unlike ListCopy, no ListRead follows, so bound controls refresh only through the
        ' binding's own position change.
        ListBind.MoveLast()

        Return idr

    End Function
    '实体:HR_clsEmpBonus.ListCopy
    Public Function ListCopy() As DataRow

        Dim idr As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)

        ' RowID is blanked so the copy does not carry the source row's identifier into ListSave,
        ' ListDel or ListExists.
        idr("RowID") = ""

        ListBind.MoveLast()
        ListRead()

        Return idr

    End Function
    '实体:HR_clsEmpBonus.ListDel
    Public Function ListDel() As Boolean

        Dim idr As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpBonus_Del"
            .SqlParaClear()
            ' Deletion is by the current row's RowID alone and returns the command's result. The
            ' local row stays in ListData.
            .SqlParaAdd("@RowID", idr("RowID"))
            Return .ExecNonTrans()
        End With

    End Function
    '实体:HR_clsEmpBonus.ListSave
    Public Function ListSave() As Boolean

        Dim idr As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpBonus_Save"
            .SqlParaClear()
            ' EmpRowID comes from this object rather than the row, so every saved bonus belongs to
            ' the employee set here.
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", idr("RowID"))
            .SqlParaAdd("@BonusNo", idr("BonusNo"))
            .SqlParaAdd("@BonusDate", idr("BonusDate"))
            .SqlParaAdd("@BonusAmt", idr("BonusAmt"))
            .SqlParaAdd("@AllowanceID", idr("AllowanceID"))
            .SqlParaAdd("@Remark1", idr("Remark1"))
            .SqlParaAdd("@Remark2", idr("Remark2"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With

    End Function
    '实体:HR_clsEmpBonus.ListExists
    Public Function ListExists() As Boolean

        Dim idr As DataRow = ListPosition()
        Dim idt As DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Looks for another bonus of the same employee on the same BonusDate, excluding the
            ' current row's RowID. Editing a saved row without changing its date matches only
            ' itself, which is excluded, so the result is False. A copied row with RowID "" and
            ' the same date as a saved row gives True.
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpBonus WHERE ((EmpRowID=@EmpRowID) AND (BonusDate=@BonusDate) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", EmpRowID)
            .SqlParaAdd("@RowID", idr("RowID"))
            .SqlParaAdd("@BonusDate", idr("BonusDate"))
            idt = .ReturnDataTable
            If idt IsNot Nothing AndAlso idt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With

    End Function
    '实体:HR_clsEmpBonus.ListPosition
    Public Function ListPosition() As DataRow

        Dim idr As DataRow

        ' Position -1 means no current row, and an unattached blank row is returned instead.
        If ListBind.Position < 0 Then
            idr = ListData.NewRow
            JS_Data.JS_FixNull(idr)
        Else
            idr = ListData.Rows.Item(ListBind.Position)
            ' Rows marked Deleted are purged with AcceptChanges before the lookup repeats.
            If idr.RowState = DataRowState.Deleted OrElse idr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                idr = ListPosition()
            End If
        End If

        Return idr

    End Function
    '实体:HR_clsEmpBonus.ListRead
    Public Sub ListRead()

        Dim ictl As Binding

        ListBind.EndEdit()
        For Each ictl In ListBind.CurrencyManager.Bindings
            ictl.ReadValue()
        Next

    End Sub
    '实体:HR_clsEmpBonus.ListWrite
    Public Sub ListWrite()

        Dim ictl As Binding

        ListBind.EndEdit()
        For Each ictl In ListBind.CurrencyManager.Bindings
            ictl.WriteValue()
        Next

    End Sub
    '实体:HR_clsEmpBonus.ListCount
    Public Function ListCount() As Integer

        ' Rows.Count also includes rows in the Deleted state, unlike a count taken from the
        ' binding.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count

    End Function

End Class
