' Keeps ForgList rows in ListData behind ListBind and syncs them with the database through the
' shared JS_SVR object. It uses stored procedures to find, save, delete and import, and a
' parameterized query for the ID check. Loading and importing swap in a new table, while adding
' and copying move to the last row and refresh the controls. Saving, deleting and the ID check all
' use the row that ListPosition resolves from the current binding position.
Imports Welvotro.Libs
Public Class CL_clsForgList
    '-
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' Replacing ListData keeps controls bound to ListBind working but leaves any reference to the
    ''' old table stale.
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spForgList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            '-
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' New rows start with FixedRate 0, IsMultiply 1 and IsLocked 0, and MoveLast makes them
    ''' current before ListRead shows them.
    ''' </summary>
    Public Function ListAdd() As DataRow
        '-
        Dim rwAdd As DataRow = ListData.NewRow
        With rwAdd
            .Item("ForgID") = ""
            .Item("ForgName") = ""
            .Item("FixedRate") = 0
            .Item("IsMultiply") = 1
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(rwAdd)
        ListBind.MoveLast()
        ListRead()
        '-
        Return rwAdd
    End Function

    Public Function ListCopy() As DataRow
        Dim rwCopy As DataRow = JS_CopyRow(ListData, ListBind.Position)
        With rwCopy
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        '-
        Return rwCopy
    End Function

    Public Function ListDel() As Boolean
        ' Only the server delete runs here; the local row stays in ListData.
        Dim rwPosition As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spForgList_Del"
            .SqlParaClear()
            .SqlParaAdd("@ForgID", rwPosition.Item("ForgID"))
            '-
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim rwPosition As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spForgList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ForgID", rwPosition.Item("ForgID"))
            .SqlParaAdd("@ForgName", rwPosition.Item("ForgName"))
            .SqlParaAdd("@FixedRate", rwPosition.Item("FixedRate"))
            .SqlParaAdd("@IsMultiply", rwPosition.Item("IsMultiply"))
            .SqlParaAdd("@IsLocked", rwPosition.Item("IsLocked"))
            ' FixedRate and IsMultiply go to the server exactly as they are held in the row; the
            ' creator is the logged-in user.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            '-
            Return .ExecNonQuery
        End With
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spForgList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' Only save mode 2 triggers the ID lookup; any other mode returns False.
        If iSave <> 2 Then Return False
        Dim rwPosition As DataRow = ListPosition()
        Dim dtExists As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ForgID FROM CL_tblForgList WHERE (ForgID=@ForgID)"
            .SqlParaClear()
            .SqlParaAdd("@ForgID", rwPosition.Item("ForgID"))
            '-
            dtExists = .ReturnDataTable
        End With

        ' Any returned row means this ForgID is already stored.
        If dtExists.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' After pending edits are committed, WriteValue pushes each control's value into the
        ' current row.
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Returns a new detached row when the table is empty, and otherwise the row behind
    ''' ListBind.Current. There is no position check, so this needs the view to have a current item
    ''' whenever ListData has rows; otherwise no row can be read. A Deleted or Detached current row
    ''' makes AcceptChanges run, which purges deleted rows and commits all pending changes, and then
    ''' the lookup repeats.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow
        Dim rPosition As DataRow = CType(ListBind.Current, DataRowView).Row
        With rPosition
            If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                rPosition = ListPosition()
            End If
        End With
        '-
        Return rPosition
    End Function

    Public Function ListCount() As Integer
        ' Counts the rows visible through ListBind, not the raw table rows.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim ParaFR As New JS_ParaFR
        ' The report is chosen by ID alone; no data from this list is passed.
        ParaFR.ReportID = "CLF"
        Welvotro.FR.MenuFR.ReportShow(ParaFR)
    End Sub
End Class
