' Manages the AbcID item rows in ListData behind ListBind and syncs them with the database through
' stored procedures on the shared JS_SVR object. ListLoad and ListEdit share ListQuery: loading
' replaces the whole table, while editing re-reads only the current row from the server and copies
' it over that row in place. ListImp merges imported rows into the existing table instead of
' swapping it. ListSave also sends iSave, so the procedure receives the save mode.
Imports Welvotro.AP
Imports Welvotro.Libs
Public Class CL_clsItemAbc
    '-
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    ''' <summary>
    ''' With IsTemp set, the result is not bound. Its first row is handed to JS_UpdateRow together
    ''' with the current row and the AbcID key, and an empty result leaves the current row
    ''' untouched.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemAbc_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)

            'Neu la temp thi load vao ben pos temp
            If IsTemp Then
                Dim dtTemp As New DataTable
                dtTemp = .ReturnDataTable
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    JS_UpdateRow(dtTemp.Rows(0), ListPosition(), "AbcID")
                End If
                Return
            End If
            '-
            ListData = .ReturnDataTable
            ' Replacing ListData keeps controls bound to ListBind attached but leaves references
            ' to the old table stale.
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim rwPosition As DataRow = ListPosition()
        ' Single quotes are doubled before the ID is spliced into the clause, so an AbcID of A'B
        ' gives WHERE (AbcID='A''B').
        Dim _Where As String = " WHERE (AbcID='" & Replace(rwPosition.Item("AbcID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub

    Public Function ListAdd() As DataRow
        '-
        Dim rwAdd As DataRow = ListData.NewRow
        With rwAdd
            .Item("AbcID") = ""
            .Item("AbcName1") = ""
            .Item("AbcName2") = ""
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
        Dim rwPosition As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemAbc_Del"
            .SqlParaClear()
            ' Only the server row is deleted; ListData keeps the local row.
            .SqlParaAdd("@AbcID", rwPosition.Item("AbcID"))
            '-
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim rwPosition As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemAbc_Save"
            .SqlParaClear()
            .SqlParaAdd("@AbcID", rwPosition.Item("AbcID"))
            .SqlParaAdd("@AbcName1", rwPosition.Item("AbcName1"))
            .SqlParaAdd("@AbcName2", rwPosition.Item("AbcName2"))
            .SqlParaAdd("@IsLocked", rwPosition.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ' Unlike the district and ForgList saves, this one also passes the save mode to the
            ' procedure.
            .SqlParaAdd("@iSave", iSave)
            '-
            Return .ExecNonQuery
        End With
    End Function

    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spItemAbc_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Dim dtTemp As DataTable = .ReturnDataTable
            ' A result of Nothing leaves the list as it was.
            If dtTemp IsNot Nothing Then
                ' Clearing and merging into the same table keeps its columns, ListBind's source
                ' and outside references intact, unlike replacing ListData.
                ListData.Rows.Clear()
                ListData.Merge(dtTemp, True)
            End If
        End With
    End Sub

    Public Function ListExists() As Boolean
        ' The lookup runs only in save mode 2; any other mode returns False.
        If iSave <> 2 Then Return False
        Dim dtExists As New DataTable
        Dim rwPosition As DataRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT AbcID FROM CL_tblItemAbc WHERE (AbcID=@AbcID)"
            .SqlParaClear()
            .SqlParaAdd("@AbcID", rwPosition.Item("AbcID"))
            '-
            dtExists = .ReturnDataTable
        End With

        If dtExists.Rows.Count > 0 Then Return True
        Return False
    End Function

    Public Sub ListRead()
        ' Committing the edit first lets each binding re-read the current values into its control.
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Bind As Binding In ListBind.CurrencyManager.Bindings
            Bind.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' Only the position is checked, so when there is no current item a new detached row comes
        ' back even if the table has rows. A Deleted or Detached current row triggers
        ' AcceptChanges, which also commits every pending change, before the lookup repeats.
        If ListBind.Position < 0 Then Return ListData.NewRow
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
        ' ListData is a settable property that ListLoad sets to whatever the server returns, so
        ' Nothing is answered with 0.
        If ListData Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim ParaFR As New JS_ParaFR
        ' The report is opened by ID alone.
        ParaFR.ReportID = "CLIA"
        Welvotro.FR.MenuFR.ReportShow(ParaFR)
    End Sub

End Class
