' Keeps the machine list for one menu in a DataTable filled by stored procedures and shown to
' bound controls through a BindingSource. Edit, delete, save, reference check and existence check
' all act on the row at the binding's current position. Callers load the list first, then add,
' copy or edit the current row, and save with iSave and MenuID passed to the save procedure.
' Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs

Public Class EM_clsMachine

    Public Property MenuID As String
    Public Property iSave As Byte
    ''' <summary>
    ''' ListLoad and ListImp replace the whole table, so the BindingSource is pointed at the new one
    ''' each time.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

#Region " 数据操作(列表) "

    ''' <summary>
    ''' When isTemp is False, the result replaces ListData and rebinds. When isTemp is True, only
    ''' the first returned row goes to JS_UpdateRow with the current row, and the rest of the table
    ''' is left alone. An empty result changes nothing.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)

            If isTemp Then
                Dim temp As DataTable = .ReturnDataTable
                If temp IsNot Nothing AndAlso temp.Rows.Count > 0 Then JS_UpdateRow(temp.Rows(0), ListPosition, "MachineID")
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim row As DataRow = ListPosition
        ' Single quotes in the ID are doubled so the literal stays closed: an ID of A'1 gives
        ' WHERE (MachineID='A''1').
        Dim where As String = " WHERE (MachineID='" & Replace(row("MachineID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim row As DataRow = ListData.NewRow
        JS_FixNull(row)
        ' Each new row starts with IsMaint set to 1.
        row("IsMaint") = 1
        ListData.Rows.Add(row)
        ' MoveLast selects the appended row, and ListRead then refreshes the bound controls from
        ' it.
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    Public Function ListCopy() As DataRow
        Dim row As DataRow = JS_CopyRow(ListData, ListBind.Position)
        JS_FixNull(row)
        ' The copy starts unlocked, whatever the source row held.
        row("IsLocked") = 0
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    Public Function ListDel() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Del"
            .SqlParaClear()
            .SqlParaAdd("@MachineID", row("MachineID"))
            .SqlParaAdd("@MenuID", MenuID)
            ListDel = .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Save"
            .SqlParaClear()
            .SqlParaAdd("@MachineID", row("MachineID"))
            .SqlParaAdd("@MachineName1", row("MachineName1"))
            .SqlParaAdd("@MachineName2", row("MachineName2"))
            .SqlParaAdd("@ModelID", row("ModelID"))
            .SqlParaAdd("@ProdLineID", row("ProdLineID"))
            .SqlParaAdd("@DepartID", row("DepartID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@SeriNo", row("SeriNo"))
            .SqlParaAdd("@PeriodID1", row("PeriodID1"))
            .SqlParaAdd("@PeriodID2", row("PeriodID2"))
            .SqlParaAdd("@IsLocked", row("IsLocked"))
            ' The creator is the logged-in user, not a value taken from the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            ListSave = .ExecNonTrans
        End With
    End Function

    Public Function ListRef() As Boolean
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Ref"
            .SqlParaClear()
            .SqlParaAdd("@MachineID", row("MachineID"))
            Dim result As DataTable = .ReturnDataTable
            ' Only the first row's RefCounted is read, and any count above zero means the machine
            ' is referenced.
            If result.Rows(0)("RefCounted") > 0 Then Return True
        End With
        Return False
    End Function

    Public Function ListExists() As Boolean
        ' Any other iSave value returns the default False without querying, so the duplicate check
        ' runs only when iSave is 2.
        If iSave <> 2 Then Exit Function
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' Parameterised, unlike the string-built filter in ListEdit.
            .SqlText = "SELECT MachineID FROM EM_tblMachine WHERE (MachineID=@MachineID)"

            .SqlParaClear()
            .SqlParaAdd("@MachineID", row("MachineID"))
            Dim temp As DataTable = .ReturnDataTable
            If temp IsNot Nothing AndAlso temp.Rows.Count > 0 Then Return True
        End With
        Return False
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spMachine_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListPosition() As DataRow
        ' With no current row, a fresh row from ListData is returned after JS_FixNull, and it is
        ' not added to the table.
        If ListBind.Position < 0 Then
            ListPosition = ListData.NewRow
            JS_FixNull(ListPosition)
        Else
            ListPosition = CType(ListBind.Current, DataRowView).Row
            ' AcceptChanges drops the deleted current row from the table (a detached row is
            ' already outside it). The lookup then repeats against whatever row the binding points
            ' at next.
            If ListPosition.RowState = DataRowState.Deleted OrElse ListPosition.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                ListPosition = ListPosition()
            End If
        End If
    End Function

    Public Sub ListRead()
        ' EndEdit commits any pending edit first, and ReadValue then pushes the data source values
        ' out to every bound control.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' The reverse of ListRead: WriteValue copies each bound control's value back into the data
        ' source.
        ListBind.EndEdit()
        For Each binding As Binding In ListBind.CurrencyManager.Bindings
            binding.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        ' A missing table counts as zero rows.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function

    Public Sub ListPrint()
        Dim para As New JS_ParaFR
        ' The report is chosen by the menu code.
        para.ReportID = MenuID '报表编码
        Welvotro.FR.FR_MenuFR.ReportShow(para)
    End Sub

#End Region

    Public Sub New()
    End Sub

End Class
