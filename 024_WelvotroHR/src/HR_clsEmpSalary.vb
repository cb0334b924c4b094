' Keeps one employee's salary records in a bound DataTable, plus the allowance rows of one salary
' record in a separate table. ListLoad fills and binds ListData for EmpRowID. The list methods
' work on the current row found by ListPosition, and ListRead and ListWrite keep the controls and
' that row in step. Allowances live in ListAlw, keyed by RefRowID and not bound to ListBind.
' AlwLoad loads them, AlwDel removes the stored set, and AlwSave writes the table back as a whole.
' RefRowID must be set before any allowance call.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class HR_clsEmpSalary
    Public Property RefRowID As String
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Property ListAlw As DataTable = New DataTable
    Public Sub New()
        Me.ListAlw = New DataTable
        Me.ListData = New DataTable
        Me.ListBind = New BindingSource
    End Sub
    Public Sub ListLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", Me.EmpRowID)
            Me.ListData = .ReturnDataTable
            Me.ListBind.DataSource = Me.ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim MyRow As DataRow = Me.ListData.NewRow
        JS_FixNull(MyRow)
        ' New rows start with both rates at 1, the five Is flags set, PITID "2013" and iApp 3.
        ' ListSave sends these defaults unless the user changes them.
        With MyRow
            .Item("SkillRate") = 1
            .Item("AbcRate") = 1
            .Item("IsPIT") = 1
            .Item("IsSI") = 1
            .Item("IsHI") = 1
            .Item("IsJL") = 1
            .Item("IsUF") = 1
            .Item("PITID") = "2013"
            .Item("iApp") = 3
        End With
        Me.ListData.Rows.Add(MyRow)
        ' AcceptChanges leaves the new row Unchanged, so its RowState does not show that it is
        ' unsaved.
        Me.ListData.AcceptChanges()
        Me.ListBind.MoveLast()
        Return MyRow
    End Function
    Public Function ListCopy() As DataRow
        'Copy Row Data Only
        Dim MyRow As DataRow = JS_CopyRow(Me.ListData, Me.ListBind.Position)
        ' An empty RowID keeps the copy from carrying the source row's key into ListSave or
        ' ListExists.
        MyRow.Item("RowID") = ""
        Me.ListBind.MoveLast()
        Call Me.ListRead()
        Return MyRow
    End Function
    Public Function ListDel() As Boolean
        Dim MyRow As DataRow = Me.ListPosition()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", MyRow.Item("RowID"))
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim My As DataRow = Me.ListPosition
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalary_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", Me.EmpRowID)
            .SqlParaAdd("@RowID", My.Item("RowID"))
            .SqlParaAdd("@SalaryID", My.Item("SalaryID"))
            .SqlParaAdd("@DocumentID", My.Item("DocumentID"))
            .SqlParaAdd("@DocumentDate", My.Item("DocumentDate"))
            .SqlParaAdd("@Date1", My.Item("Date1"))
            .SqlParaAdd("@iDueDay", My.Item("iDueDay"))
            .SqlParaAdd("@iDayStd", My.Item("iDayStd"))
            .SqlParaAdd("@iHourStd", My.Item("iHourStd"))
            .SqlParaAdd("@iDayOff", My.Item("iDayOff"))
            .SqlParaAdd("@SalaryInsur", My.Item("SalaryInsur"))
            .SqlParaAdd("@SalaryBasic", My.Item("SalaryBasic"))
            .SqlParaAdd("@SalaryBonus", My.Item("SalaryBonus"))
            .SqlParaAdd("@AdvanceAmt", My.Item("AdvanceAmt"))
            .SqlParaAdd("@AdvanceBonus", My.Item("AdvanceBonus"))
            .SqlParaAdd("@SkillRate", My.Item("SkillRate"))
            .SqlParaAdd("@AbcRate", My.Item("AbcRate"))
            .SqlParaAdd("@IsPIT", My.Item("IsPIT"))
            .SqlParaAdd("@IsSI", My.Item("IsSI"))
            .SqlParaAdd("@IsHI", My.Item("IsHI"))
            .SqlParaAdd("@IsJL", My.Item("IsJL"))
            .SqlParaAdd("@IsUF", My.Item("IsUF"))
            .SqlParaAdd("@IsTrial", My.Item("IsTrial"))
            .SqlParaAdd("@PITID", My.Item("PITID"))
            .SqlParaAdd("@Remark", My.Item("Remark"))
            .SqlParaAdd("@iApp", My.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Me.iSave)
            ' The save reads back a result table. Its first row supplies the RowID that is written
            ' into the current row, so a newly saved row then holds its server key, and its
            ' IsReturn value becomes the result. A missing or empty result returns False and
            ' leaves the row untouched.
            Dim mydt As DataTable = .ReturnDataTable
            If mydt IsNot Nothing Then
                If mydt.Rows.Count > 0 Then
                    My.Item("RowID") = mydt.Rows(0).Item("RowID")
                    'BE did not to check is insert/update
                    'we check return value based on the algorithm !
                    Return CBool(mydt.Rows(0).Item("IsReturn"))
                End If
            End If
            Return False
        End With
    End Function
    ''' <summary>
    ''' Reports whether another salary record of the same employee has exactly the same Date1,
    ''' leaving the current row out by RowID. Only equal dates match: a stored Date1 of 1 Mar
    ''' clashes with a new 1 Mar but not with 2 Mar.
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim MyData As DataRow = Me.ListPosition
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpSalary WHERE ((EmpRowID=@EmpRowID) AND (Date1=@Date1) AND (RowID<>@RowID))"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", Me.EmpRowID)
            .SqlParaAdd("@RowID", MyData.Item("RowID"))
            .SqlParaAdd("@Date1", MyData.Item("Date1"))
            Dim mydt As DataTable = .ReturnDataTable
            ' A returned table with no rows reaches neither Return, so the function ends with the
            ' Boolean default, False.
            If mydt IsNot Nothing Then
                If mydt.Rows.Count > 0 Then
                    Return True
                End If
            Else
                Return False
            End If
        End With
    End Function
    Public Function ListPosition() As DataRow
        Dim Rt As DataRow
        ' With no current row (Position -1), a blank row that is not in ListData is returned.
        If Me.ListBind.Position < 0 Then
            Rt = Me.ListData.NewRow
            JS_FixNull(Rt)
        Else
            Rt = Me.ListData.Rows.Item(Me.ListBind.Position)
            ' AcceptChanges removes deleted rows, and the recursive call then reads whatever row
            ' the position now points at.
            If Rt.RowState = DataRowState.Deleted OrElse Rt.RowState = DataRowState.Detached Then
                ' Current Row Deleted/Detached
                ' Must be AcceptChanges with Table !
                Me.ListData.AcceptChanges()
                Rt = Me.ListPosition
            End If
        End If
        Return Rt
    End Function
    Public Sub ListRead()
        Me.ListBind.EndEdit()
        Dim Bd As Binding
        For Each Bd In Me.ListBind.CurrencyManager.Bindings
            Bd.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ' WriteValue copies the control values into the current row, which is what ListSave and
        ' ListExists read.
        Me.ListBind.EndEdit()
        Dim Bd As Binding
        For Each Bd In Me.ListBind.CurrencyManager.Bindings
            Bd.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If Me.ListData Is Nothing Then
            Return 0
        Else
            Return Me.ListData.Rows.Count
        End If
    End Function
    ''' <summary>
    ''' ListAlw is replaced by the allowance rows for RefRowID. It is not attached to ListBind, so
    ''' the salary list's position does not follow it.
    ''' </summary>
    Public Sub AlwLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalaryA_Get"
            .SqlParaClear()
            .SqlParaAdd("@RefRowID", Me.RefRowID)
            Me.ListAlw = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Deletes every stored allowance row of RefRowID in one call, not a single row.
    ''' </summary>
    Public Function AlwDel() As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalaryA_Del"
            .SqlParaClear()
            .SqlParaAdd("@RefRowID", Me.RefRowID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function
    Public Function AlwSave() As Boolean
        'Conver Flag 'Unchanged' -> Added
        'Reason: For Save, SqlTable Only Delete/Save, It Don't Use Insert/Update !
        Dim MyDR As DataRow
        ' Deleted rows are skipped because their current values can no longer be read. Only
        ' Unchanged rows are switched, since SetAdded throws for rows in any other state. Modified
        ' and Added rows keep their state.
        For Each MyDR In Me.ListAlw.Rows
            If MyDR.RowState = DataRowState.Deleted Then
            Else
                If MyDR.RowState = DataRowState.Unchanged Then
                    MyDR.SetAdded()
                End If
                ' EndEdit closes any open edit, so the parameters read the row's final values.
                MyDR.EndEdit()
            End If
        Next
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpSalaryA_Save"
            .SqlParaClear()
            .SqlParaAdd("@RefRowID", Me.RefRowID)
            ' Apart from RefRowID, each parameter is tied to a ListAlw column rather than a value,
            ' so its value comes from each row that TableSave sends. The column names must match
            ' the table AlwLoad returned.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@AllowanceID", SqlDbType.VarChar, 10, "AllowanceID")
            .SqlParaAdd("@AllowanceAmt", SqlDbType.Decimal, 20, "AllowanceAmt")
            .SqlParaAdd("@iShiftTime", SqlDbType.TinyInt, 20, "iShiftTime")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 100, "Remark")
            .SqlParaAdd("@Selected", SqlDbType.Bit, 2, "Selected")
            Return .TableSave(Me.ListAlw)
        End With
    End Function
End Class
