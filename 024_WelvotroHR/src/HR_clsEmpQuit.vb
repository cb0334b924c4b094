' Keeps one employee's quit records in a bound DataTable and moves them to and from the server
' through the shared JS_SVR helper. ListLoad fills ListData for EmpRowID and binds it. The other
' list methods act on the row at the binding's current position, which ListPosition resolves.
' Values typed into bound controls reach that row only after ListWrite, so it should run before
' ListSave or ListExists.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data

Public Class HR_clsEmpQuit
    Public Property EmpRowID As String
    Public Property EmpID As String
    Public Property EmpName As String
    Public Property iSave As Byte
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    Public Sub New()
        Me.ListData = New DataTable
        Me.ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' ListData is replaced by a new table rather than refilled, so the binding source is pointed
    ''' at it again here, and rows held from before are no longer in the bound list.
    ''' </summary>
    Public Sub ListLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpQuit_Get"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", Me.EmpRowID)
            Me.ListData = .ReturnDataTable
            Me.ListBind.DataSource = Me.ListData
        End With
    End Sub
    Public Function ListAdd() As DataRow
        Dim MyRow As DataRow = Me.ListData.NewRow
        JS_FixNull(MyRow)
        Me.ListData.Rows.Add(MyRow)
        ' AcceptChanges leaves the new row Unchanged, so its RowState does not show that it has
        ' never been saved.
        Me.ListData.AcceptChanges()
        Me.ListBind.MoveLast()
        Return MyRow
    End Function
    Public Function ListCopy() As DataRow
        'Copy Row Data Only
        Dim MyRow As DataRow = JS_CopyRow(Me.ListData, Me.ListBind.Position)
        ' The copy gets an empty RowID so it does not carry the source row's key into ListSave or
        ' ListExists. MoveLast and ListRead then show the copy in the controls.
        MyRow.Item("RowID") = ""
        Me.ListBind.MoveLast()
        Call Me.ListRead()
        Return MyRow
    End Function
    Public Function ListDel() As Boolean
        Dim MyRow As DataRow = Me.ListPosition()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpQuit_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", MyRow.Item("RowID"))
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim My As DataRow = Me.ListPosition
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_spEmpQuit_Save"
            .SqlParaClear()
            .SqlParaAdd("@EmpRowID", Me.EmpRowID)
            .SqlParaAdd("@RowID", My.Item("RowID"))
            .SqlParaAdd("@QuitID", My.Item("QuitID"))
            .SqlParaAdd("@DecisionNo", My.Item("DecisionNo"))
            .SqlParaAdd("@DecisionDate", My.Item("DecisionDate"))
            .SqlParaAdd("@iPause", My.Item("iPause"))
            .SqlParaAdd("@Date1", My.Item("Date1"))
            .SqlParaAdd("@Date2", My.Item("Date2"))
            .SqlParaAdd("@Remark1", My.Item("Remark1"))
            .SqlParaAdd("@Remark2", My.Item("Remark2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Me.iSave)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Reports whether another quit record of the same employee has a Date1 to Date2 range that
    ''' contains the current row's Date1, leaving the row itself out by RowID. For example, with a
    ''' stored record from 1 Jan to 31 Mar, a Date1 of 15 Feb gives True and 1 Apr gives False.
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim MyData As DataRow = Me.ListPosition
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT EmpRowID FROM HR_tblEmpQuit WHERE ((EmpRowID=@EmpRowID) AND (@Date1 BETWEEN Date1 AND Date2) AND (RowID<>@RowID))"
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
        ' With no current row (Position -1, as in an empty list), a blank row is returned that is
        ' not in ListData.
        If Me.ListBind.Position < 0 Then
            Rt = Me.ListData.NewRow
            JS_FixNull(Rt)
        Else
            Rt = Me.ListData.Rows.Item(Me.ListBind.Position)
            ' AcceptChanges removes deleted rows from the table, and the recursive call then reads
            ' whatever row the position now points at.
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
        ' WriteValue pushes each bound control's value into the current row. ListSave and
        ' ListExists read the row, not the controls.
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
End Class
