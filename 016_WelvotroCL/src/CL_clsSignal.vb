''' <summary>
''' Maintains the signal list. ListLoad or ListImp fills ListData and repoints ListBind, ListAdd and
''' ListCopy append a row and move to it, and ListSave, ListDel and ListExists act on the row
''' ListPosition returns. iSave must be set before ListSave and ListExists, because the save
''' procedure receives it and ListExists only queries when it is 2. ListRead and ListWrite keep the
''' bound controls and the current row in step.
''' </summary>
Public Class CL_clsSignal
    ''' <summary> iSave=0:Insert, =2:Update. </summary>
    Property iSave() As Byte

    Property ListData As New DataTable
    Property ListBind As New BindingSource

#Region " Management Signal List "
    ''' <summary>
    ''' _Where is passed through as a ready filter fragment.
    ''' </summary>
    Public Sub ListLoad(ByVal _Where As String)
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSignal_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()
        End With

        ListBind.DataSource = ListData
    End Sub
    Public Function ListAdd() As DataRow
        Dim ThisRow = ListData.NewRow

        With ThisRow
            .Item("SignalID") = ""
            .Item("SignalName1") = ""
            .Item("SignalName2") = ""
            ' A new signal starts unlocked, with an empty ID and empty names.
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(ThisRow)

        ListBind.MoveLast()
        ListRead()

        Return ThisRow
    End Function
    Public Function ListCopy() As DataRow
        ' The row at the current binding position is copied, and the copy is set to unlocked
        ' whatever the source row held.
        Dim ThisRow = Libs.JS_Data.JS_CopyRow(ListData, ListBind.Position)

        With ThisRow
            .Item("IsLocked") = 0
        End With

        ' As in ListAdd, moving to the last row and re-reading the bindings shows the new row in
        ' the controls.
        ListBind.MoveLast()
        ListRead()

        Return ThisRow
    End Function
    Public Function ListDel() As Boolean
        ' Deletion is keyed only by the SignalID of the current row.
        Dim ThisRow = ListPosition()

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSignal_Del"
            .SqlParaClear()
            .SqlParaAdd("@SignalID", ThisRow.Item("SignalID"))
            ListDel = .ExecNonQuery()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim ThisRow = ListPosition()

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSignal_Save"
            .SqlParaClear()
            .SqlParaAdd("@SignalID", ThisRow.Item("SignalID"))
            .SqlParaAdd("@SignalName1", ThisRow.Item("SignalName1"))
            .SqlParaAdd("@SignalName2", ThisRow.Item("SignalName2"))
            .SqlParaAdd("@IsLocked", ThisRow.Item("IsLocked"))
            ' The login ID is sent as the creator, and iSave tells the procedure whether to insert
            ' (0) or update (2).
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            ListSave = .ExecNonQuery()
        End With
    End Function
    Public Sub ListImp()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spSignal_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            ' The import procedure returns the table to show, so ListData is replaced and ListBind
            ' repointed.
            ListData = .ReturnDataTable()
        End With
        ListBind.DataSource = ListData
    End Sub
    Public Function ListExists() As Boolean
        ListExists = False

        ' Outside update mode no query runs and the result is False; e.g. with iSave 0 it returns
        ' False even when the ID is stored.
        If iSave <> 2 Then Exit Function

        Dim ThisRow = ListPosition()
        Dim GetData = New DataTable

        With Welvotro.Libs.JS_Common.JS_SVR
            ' A parameterised text query checks whether the current SignalID is already in
            ' CL_tblSignal; any returned row means True.
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT SignalID FROM CL_tblSignal WHERE " +
                       "(SignalID=@SignalID)"
            .SqlParaClear()
            .SqlParaAdd("@SignalID", ThisRow.Item("SignalID"))
            GetData = .ReturnDataTable()
        End With

        If GetData.Rows.Count > 0 Then Return True

        Return False
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()

        Dim _Bind As Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()

        Dim _Bind As Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' An empty table gives a detached new row that is never added to ListData.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow()

        Dim _ThisRow As DataRow
        _ThisRow = CType(ListBind.Current, DataRowView).Row
        With _ThisRow
            ' For a deleted or detached current row, AcceptChanges drops deleted rows and commits
            ' every other pending change, then the lookup repeats.
            If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                _ThisRow = ListPosition()
            End If
        End With

        Return _ThisRow
    End Function
    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        ' Counts every row in ListData, including rows marked Deleted but not yet accepted; a
        ' Nothing table counts as 0.
        Return ListData.Rows.Count
    End Function
    Public Sub ListPrint()
        ' Only the report ID is set; no filter or row from this list is passed along.
        Dim _Para As New Libs.JS_ParaFR With {.ReportID = "CLG"}
        FR.MenuFR.ReportShow(_Para)
    End Sub
#End Region

End Class
