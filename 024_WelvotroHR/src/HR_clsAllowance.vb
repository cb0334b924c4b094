' Manages allowance definitions for one menu. ListLoad fills ListData from a stored procedure and
' binds it through ListBind. The row-level methods then work on the row ListPosition picks from
' the binding's current position. ListAdd and ListCopy create rows locally and refresh bound
' controls through ListRead. ListSave, ListDel, ListRef and ListExists send the current row's
' fields through the shared JS_Common.JS_SVR command object, resetting its command type, text and
' parameters before each call.
Option Compare Text

Imports Welvotro.Libs

Public Class HR_clsAllowance

    Public Property SessionID As String
    Public Property MenuID As String

    Public Property iSave As Byte

    ''' <summary>
    ''' ListLoad and ListExcel replace this table outright, while ListBind keeps its instance and is
    ''' re-pointed at each new table.
    ''' </summary>
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource

    Public Sub New()

        ListData = New DataTable
        ListBind = New BindingSource

    End Sub
    '实体:HR_clsAllowance.ListLoad
    Public Sub ListLoad(ByVal where As String)

        ' The filter text goes verbatim into @Where, with the logged-in user and MenuID, so MenuID
        ' must be set first. The result replaces ListData and is rebound, which discards unsaved
        ' local rows.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With

    End Sub
    '实体:HR_clsAllowance.ListAdd
    Public Function ListAdd() As DataRow

        Dim idr As DataRow

        idr = ListData.NewRow
        JS_Data.JS_FixNull(idr)

        With idr
            ' A new row defaults to the current branch, IsBranch 1 and iApp 3 before it joins the
            ' table.
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("IsBranch") = 1
            .Item("iApp") = 3
        End With

        ListData.Rows.Add(idr)
        ' MoveLast makes the appended row current, and ListRead then pushes its defaults into the
        ' bound controls.
        ListBind.MoveLast()
        ListRead()

        Return idr

    End Function
    '实体:HR_clsAllowance.ListCopy
    Public Function ListCopy() As DataRow

        ' The copy is taken from the row at the binding's current position. iApp and IsLocked are
        ' then reset, so the copy starts with iApp 3 and unlocked.
        Dim idr As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)

        With idr
            .Item("iApp") = 3
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()

        Return idr

    End Function
    '实体:HR_clsAllowance.ListDel
    Public Function ListDel() As Boolean

        ' Deletes on the server by the current row's AllowanceID and returns the command's result.
        ' The local row stays in ListData until the next load.
        Dim idr As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Del"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", idr("AllowanceID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With

    End Function
    '实体:HR_clsAllowance.ListSave
    Public Function ListSave() As Boolean

        ' Every column comes from the current row as ListPosition returns it. CreatorID comes from
        ' the login, and MenuID and iSave come from this object's properties.
        Dim idr As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Save"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", idr("AllowanceID"))
            .SqlParaAdd("@AllowanceName1", idr("AllowanceName1"))
            .SqlParaAdd("@AllowanceName2", idr("AllowanceName2"))
            .SqlParaAdd("@Remark", idr("Remark"))

            .SqlParaAdd("@BranchID", idr("BranchID"))
            .SqlParaAdd("@PrintID", idr("PrintID"))
            .SqlParaAdd("@CalcID", idr("CalcID"))
            .SqlParaAdd("@ValueID", idr("ValueID"))
            .SqlParaAdd("@WorkID", idr("WorkID"))

            .SqlParaAdd("@AmtTitular", idr("AmtTitular"))
            .SqlParaAdd("@AmtCalcPit", idr("AmtCalcPit"))

            .SqlParaAdd("@IsBranch", idr("IsBranch"))
            .SqlParaAdd("@IsInsur", idr("IsInsur"))
            .SqlParaAdd("@IsRange", idr("IsRange"))
            .SqlParaAdd("@IsAVG", idr("IsAVG"))

            .SqlParaAdd("@IsBonus", idr("IsBonus"))
            .SqlParaAdd("@IsDiff", idr("IsDiff"))

            .SqlParaAdd("@IsOut", idr("IsOut"))

            .SqlParaAdd("@iDec", idr("iDec"))
            .SqlParaAdd("@iShift", idr("iShift"))
            .SqlParaAdd("@iOrder", idr("iOrder"))

            .SqlParaAdd("@iApp", idr("iApp"))
            .SqlParaAdd("@IsAudit", idr("IsAudit"))
            .SqlParaAdd("@IsLocked", idr("IsLocked"))

            .SqlParaAdd("@SalaryAcctID", idr("SalaryAcctID"))
            .SqlParaAdd("@ExpAcctID", idr("ExpAcctID"))

            .SqlParaAdd("@ProjID", idr("ProjID"))
            .SqlParaAdd("@JobID", idr("JobID"))
            .SqlParaAdd("@CostID", idr("CostID"))

            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans()
        End With

    End Function
    '实体:HR_clsAllowance.ListRef
    Public Function ListRef() As Boolean

        Dim idr As DataRow = ListPosition()
        Dim idt As DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Ref"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", idr("AllowanceID"))
            idt = .ReturnDataTable
            ' Expects the procedure to return at least one row. Any RefCounted above zero means
            ' the allowance is referenced; for example, 2 gives True and 0 gives False.
            If idt.Rows(0).Item("RefCounted") > 0 Then
                Return True
            Else
                Return False
            End If
        End With

    End Function
    '实体:HR_clsAllowance.ListExists
    Public Function ListExists() As Boolean

        Dim idr As DataRow = ListPosition()
        Dim idt As DataTable

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' True when the table already holds the current row's AllowanceID, for example an ID
            ' typed into a new row that is already in use.
            .SqlText = "SELECT AllowanceID FROM HR_tblAllowance WHERE (AllowanceID=@AllowanceID)"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", idr("AllowanceID"))
            idt = .ReturnDataTable
            If idt IsNot Nothing AndAlso idt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With

    End Function
    '实体:HR_clsAllowance.ListPosition
    Public Function ListPosition() As DataRow

        Dim idr As DataRow

        ' Position is -1 when nothing is current, as with an empty list. A fresh row that was
        ' never added to the table is returned so callers can still read columns.
        If ListBind.Position < 0 Then
            idr = ListData.NewRow
            JS_Data.JS_FixNull(idr)
        Else
            idr = ListData.Rows.Item(ListBind.Position)
            ' AcceptChanges removes rows marked Deleted from the table, and the call then retries
            ' at the current position.
            If idr.RowState = DataRowState.Deleted OrElse idr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                idr = ListPosition()
            End If
        End If

        Return idr

    End Function
    '实体:HR_clsAllowance.ListRead
    Public Sub ListRead()

        Dim ictl As Binding

        ' EndEdit commits any pending edit so each binding re-reads committed values from the data
        ' source into its control.
        ListBind.EndEdit()
        For Each ictl In ListBind.CurrencyManager.Bindings
            ictl.ReadValue()
        Next

    End Sub
    '实体:HR_clsAllowance.ListWrite
    Public Sub ListWrite()

        Dim ictl As Binding

        ' Here the direction is reversed: each binding's control value is written into the data
        ' source after pending edits are committed.
        ListBind.EndEdit()
        For Each ictl In ListBind.CurrencyManager.Bindings
            ictl.WriteValue()
        Next

    End Sub
    '实体:HR_clsAllowance.ListCount
    Public Function ListCount() As Integer

        ' Counts ListBind's items, that is, the rows the binding exposes rather than the table's
        ' raw row count.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count

    End Function
    '实体:HR_clsAllowance.ListPrint
    Public Sub ListPrint()
        ' Opens the report whose ID equals MenuID.
        FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = MenuID})
    End Sub
    '实体:HR_clsAllowance.ListExcel
    Public Sub ListExcel()

        ' Runs the import procedure with the configured output name and the logged-in user, and
        ' its result set becomes the new list.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spAllowance_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' ListData is reassigned, so ListBind is pointed at the new table as in ListLoad.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With

    End Sub

End Class
