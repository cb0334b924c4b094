''' <summary>
''' Manages the signer rows of one ObjectID, bound through ListBind so that a form edits the current
''' row. ListLoad fills ListData, and ListAdd appends a blank row and moves to it. ListSave and
''' ListDel act only on the row ListPosition returns, sending it to a procedure one row at a time.
''' ListRead and ListWrite move values between the bound controls and that current row. ExcelSign
''' runs an import procedure keyed on the shared output name.
''' </summary>
Public Class CL_clsObjectSigner
    Property ObjectID As String
    Property ObjectText As String
    ''' <summary> iSave=0:Insert, =2:Update. </summary>
    Property iSave As Byte

    Property ListData As New DataTable
    Property ListBind As New BindingSource

    Public Sub ListLoad()
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectSigner_Get"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            ListData = .ReturnDataTable()
        End With
        ListBind.DataSource = ListData
    End Sub

    Public Function ListAdd() As DataRow

        ' The new row starts with empty strings and the current ObjectID; a RowID of "" is what
        ' the save procedure receives for a row added here.
        Dim _ThisRow = ListData.NewRow
        With _ThisRow
            .Item("RowID") = ""
            .Item("ObjectID") = ObjectID
            .Item("SNSigner") = ""
            .Item("SNTitle") = ""
            .Item("SNGender") = ""
            .Item("SNRemark") = ""
        End With
        ListData.Rows.Add(_ThisRow)

        ' Moving to the appended row and re-reading the bindings makes the controls show the blank
        ' row at once.
        ListBind.MoveLast()
        ListRead()

        Return _ThisRow
    End Function
    Public Function ListDel() As Boolean
        Dim _ThisRow = ListPosition()

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectSigner_Del"
            .SqlParaClear()
            .SqlParaAdd("@RowID", _ThisRow.Item("RowID"))
            ListDel = .ExecNonQuery()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim _ThisRow = ListPosition()

        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectSigner_Save"
            .SqlParaClear()
            .SqlParaAdd("@ObjectID", ObjectID)
            .SqlParaAdd("@RowID", _ThisRow.Item("RowID"))
            .SqlParaAdd("@SNSigner", _ThisRow.Item("SNSigner"))
            .SqlParaAdd("@SNTitle", _ThisRow.Item("SNTitle"))
            .SqlParaAdd("@SNGender", _ThisRow.Item("SNGender"))
            .SqlParaAdd("@SNRemark", _ThisRow.Item("SNRemark"))
            ListSave = .ExecNonQuery()
        End With
    End Function
    Public Function ExcelSign() As Boolean
        With Welvotro.Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spObjectSigner_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            ExcelSign = .ExecNonQuery()
        End With
    End Function

    Public Sub ListRead()
        ' Pending edits are ended before each binding reads from the data source into its control.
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
            ' WriteValue pushes each control's value into the current row, the reverse of
            ' ListRead.
            _Bind.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' On an empty table, a detached new row is returned and never added to ListData, so
        ' callers still get a row to read.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow()

        Dim _ThisRow As DataRow
        _ThisRow = CType(ListBind.Current, DataRowView).Row
        With _ThisRow
            ' If the current row is deleted or detached, AcceptChanges drops deleted rows and
            ' commits every other row's pending state, then the lookup repeats on the new current
            ' row.
            If .RowState = DataRowState.Deleted OrElse .RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                _ThisRow = ListPosition()
            End If
        End With

        Return _ThisRow
    End Function

    Public Function ListCount() As Integer
        ' Counts the rows visible through ListBind, which leaves out rows marked Deleted, unlike
        ' CL_clsSignal.ListCount.
        Return ListBind.Count
    End Function

End Class
