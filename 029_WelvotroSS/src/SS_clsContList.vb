' Loads, edits and saves container list rows through stored procedures and shows them through a
' BindingSource over a DataTable. ListLoad refills the whole table, while ListEdit re-queries only
' the current ContNo. ListPosition supplies the row that the save, delete, exists and edit calls
' work on, so the binding position decides which record each call touches. ListRead and ListWrite
' move values between bound controls and the current row.
Imports Welvotro.Libs

Public Class SS_clsContList
#Region "Field"
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
#End Region

#Region "Function"
    ''' <summary>
    ''' With isTemp the table keeps its rows and only the current row is updated from the first
    ''' returned row, keyed by "ObjectID". Otherwise the result replaces ListData and is re-bound.
    ''' An empty or null temp result leaves the current row unchanged.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spContList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)

            If isTemp Then
                Dim tblTemp = .ReturnDataTable

                If tblTemp IsNot Nothing AndAlso tblTemp.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(tblTemp.Rows(0), ListPosition, "ObjectID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub


    Public Sub ListEdit()
        Dim dr = ListPosition()
        ' Single quotes in ContNo are doubled so the value stays inside the quoted literal in
        ' @Where, e.g. A'1 becomes 'A''1'.
        Dim where As String = " WHERE (ContNo='" & dr("ContNo").ToString().Replace("'", "''") & "')"

        ListQuery(where, True)
    End Sub

    Public Sub ListExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spContList_Excel"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Dim tblSave = .ReturnDataTable

            If tblSave IsNot Nothing Then
                ' AcceptChanges after Rows.Clear leaves no pending removals before the export
                ' result is merged in with changes preserved.
                ListData.Rows.Clear()
                ListData.AcceptChanges()
                ListData.Merge(tblSave, True)
            End If
        End With
    End Sub


    Public Function ListAdd() As DataRow
        Dim dr = ListData.NewRow
        JS_Data.JS_FixNull(dr)

        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim dr = JS_Data.JS_CopyRow(ListData, ListPosition)

        With dr
            ' The copy starts with IsClosed set to 0, whatever the source row held.
            .Item("IsClosed") = 0
        End With
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function

    Public Function ListDel() As Boolean
        Dim dr = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spContList_Del"
            .SqlParaClear()
            .SqlParaAdd("@LoginID", JS_LoginID)
            .SqlParaAdd("@ContNo", dr("ContNo"))

            Return .ExecNonTrans()
        End With
    End Function


    Public Function ListSave() As Boolean
        Dim dr = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spContList_Save"
            .SqlParaClear()
            .SqlParaAdd("@ContNo", dr("ContNo"))
            .SqlParaAdd("@ContType", dr("ContType"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@PortID", dr("PortID"))
            .SqlParaAdd("@ExportDate", dr("ExportDate"))
            .SqlParaAdd("@IsClosed", dr("IsClosed"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListExists() As Boolean
        ' Returns False without querying unless iSave is 2.
        If iSave <> 2 Then
            Return False
        Else
            Dim dr = ListPosition()

            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT ContNo FROM SS_tblContList WHERE (ContNo=@ContNo)"
                .SqlParaClear()
                .SqlParaAdd("@ContNo", dr("ContNo"))

                Dim tblTemp = .ReturnDataTable

                If tblTemp IsNot Nothing AndAlso tblTemp.Rows.Count > 0 Then
                    Return True
                End If

                Return False
            End With
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()

        ' After EndEdit commits any pending edit, ReadValue pulls each bound field from the
        ' current row into its control.
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Control values are written into the row before EndEdit, so the commit includes what the
        ' user typed.
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next

        ListBind.EndEdit()
    End Sub

    Public Function ListPosition() As DataRow
        Dim dr As DataRow

        ' With no current position, a new row is passed through JS_FixNull and returned without
        ' being added to ListData.
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row

            ' For a deleted or detached current row, AcceptChanges is called and the lookup
            ' repeats at the resulting position.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If

        Return dr
    End Function

    Public Function ListCount() As Integer
        Return ListBind.Count
    End Function
#End Region
End Class
