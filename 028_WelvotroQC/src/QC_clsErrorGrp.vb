' Keeps the list of error groups in a DataTable bound through ListBind, and runs find, save,
' delete, import and duplicate checks as database calls through JS_SVR. Each single-row action
' works on the row returned by ListPosition, so the binding's current position decides which group
' is saved or deleted. ListRead and ListWrite move values between the bound controls and the
' current row. MenuID is passed to the server on save and delete.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class QC_clsErrorGrp
    Property MenuID As String
    Property iSave As Byte
    Property ListData As New DataTable
    Property ListBind As New BindingSource


    Public Sub ListLoad(ByVal _Where As String)


        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorGrp_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable


            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' Adds a blank group with IsLocked set to 0, moves to it as the last row and refreshes the
    ''' bound controls with its empty values.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim drItem As DataRow = ListData.NewRow

        With drItem
            .Item("ErrorGrpID") = ""
            .Item("ErrorGrpName1") = ""
            .Item("ErrorGrpName2") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(drItem)

        ListBind.MoveLast()
        ListRead()

        Return drItem
    End Function

    Public Function ListCopy() As DataRow
        Dim drItem As DataRow = JS_CopyRow(ListData, ListPosition)

        With drItem
            .Item("IsLocked") = 0
        End With

        ListBind.MoveLast()
        ListRead()

        Return drItem
    End Function

    Public Function ListPosition() As DataRow
        ' With no rows, the caller gets a new row that is never added to ListData, so field reads
        ' still work.
        If ListBind.Count <= 0 Then Return ListData.NewRow

        Dim drItem As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row triggers AcceptChanges, which commits all pending
        ' changes in ListData. The lookup then repeats against the refreshed position.
        If drItem.RowState = DataRowState.Deleted OrElse drItem.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            drItem = Me.ListPosition
        End If
        Return drItem
    End Function
    Public Sub ListRead()
        ' EndEdit commits any pending edit first. ReadValue then pushes the data-source values
        ' into each bound control; ListWrite does the reverse.
        ListBind.EndEdit()
        For Each db As Binding In ListBind.CurrencyManager.Bindings
            db.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each db As Binding In ListBind.CurrencyManager.Bindings
            db.WriteValue()
        Next
    End Sub

    Public Function ListDel() As Boolean
        Dim drItem As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorGrp_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@ErrorGrpID", drItem.Item("ErrorGrpID"))
            ' The group is deleted by the ErrorGrpID of the current row, and the result of
            ' ExecNonQuery is returned as the outcome.
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim drItem As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorGrp_Save"
            .SqlParaClear()
            .SqlParaAdd("@ErrorGrpID", drItem.Item("ErrorGrpID"))
            .SqlParaAdd("@ErrorGrpName1", drItem.Item("ErrorGrpName1"))
            .SqlParaAdd("@ErrorGrpName2", drItem.Item("ErrorGrpName2"))
            .SqlParaAdd("@IsLocked", drItem.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' iSave is passed as stored. The same value decides in ListExists whether a duplicate
            ' check runs.
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListExists() As Boolean
        ' The ID is checked only when iSave is 2. Any other value reports no duplicate without
        ' running a query.
        If iSave <> 2 Then Return False

        Dim drItem As DataRow = ListPosition()
        Dim dtTemp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT ErrorGrpID FROM QC_tblErrorGrp WHERE (ErrorGrpID=@ErrorGrpID)"
            .SqlParaClear()
            .SqlParaAdd("@ErrorGrpID", drItem.Item("ErrorGrpID"))
            dtTemp = .ReturnDataTable
        End With
        ' Returns True when a stored group already has the current row's ErrorGrpID.
        If dtTemp.Rows.Count > 0 Then Return True Else Return False
    End Function
    Public Sub ListImp()


        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spErrorGrp_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The import result replaces the whole list and is rebound.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0 Else Return ListData.Rows.Count
    End Function
    Public Sub ListPrint()
        ReportShow(New JS_ParaFR With {.ReportID = MenuID})
    End Sub
End Class
