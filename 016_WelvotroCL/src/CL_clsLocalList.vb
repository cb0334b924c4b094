' Holds the local list in a DataTable bound through a BindingSource and syncs it with the database
' via stored procedures on the shared JS_Common.JS_SVR object. ListLoad fills ListData and rebinds
' ListBind, and the edit, save, delete and exists calls all act on the row ListPosition returns.
' Each database call resets the command type, text and parameters first, so nothing carries over
' from an earlier call.
Imports Welvotro.Libs
Public Class CL_clsLocalList
    Public Property iSave As Byte
    Public Property ListData() As New DataTable
    Public Property ListBind() As New System.Windows.Forms.BindingSource

    '查询数据
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spLocalList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim _TempData As New DataTable
                _TempData = .ReturnDataTable
                If _TempData IsNot Nothing AndAlso _TempData.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(_TempData.Rows(0), ListPosition(), "LocalID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData()
            End If
        End With
    End Sub
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    '修改数据
    Public Sub ListEdit()
        Dim _DR As DataRow = ListPosition()
        Dim _Where As String
        ' Single quotes in the key are doubled so it stays inside the literal: A'1 gives WHERE
        ' (LocalID='A''1').
        _Where = " WHERE (LocalID='" & Replace(_DR("LocalID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' Blank defaults are set before Rows.Add, then the binding moves to the last item and the
    ''' bound controls re-read their values.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim _DR As DataRow = ListData.NewRow
        With _DR
            .Item("LocalID") = ""
            .Item("LocalName1") = ""
            .Item("LocalName2") = ""
            .Item("ObjectID") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(_DR)
        ListBind.MoveLast()
        ListRead()
        Return _DR
    End Function

    ''' <summary>
    ''' The copy always starts unlocked.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim _DR As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With _DR
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return _DR
    End Function

    ''' <summary>
    ''' Only the server record is removed; the local row stays until the caller removes it or
    ''' reloads.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim _DR As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spLocalList_Del"
            .SqlParaClear()
            .SqlParaAdd("@LocalID", _DR("LocalID"))
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim _DR As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spLocalList_Save"
            .SqlParaClear()
            .SqlParaAdd("@LocalID", _DR("LocalID"))
            .SqlParaAdd("@LocalName1", _DR("LocalName1"))
            .SqlParaAdd("@LocalName2", _DR("LocalName2"))
            .SqlParaAdd("@ObjectID", _DR("ObjectID"))
            .SqlParaAdd("@IsLocked", _DR("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function
    '判断是否存在
    Public Function ListExists() As Boolean
        If iSave <> 2 Then
            Return False
        Else
            Dim _DT As New DataTable
            Dim _DR As DataRow = ListPosition()
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT LocalID FROM CL_tblLocalList WHERE (LocalID=@LocalID)"
                .SqlParaClear()
                .SqlParaAdd("@LocalID", _DR("LocalID"))
                _DT = .ReturnDataTable
            End With
            If _DT.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spLocalList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim _DT As DataTable = .ReturnDataTable
            If _DT IsNot Nothing Then
                ' Clearing and merging keeps the same table object, so ListBind stays attached to
                ' it; a Nothing result leaves the existing rows untouched.
                ListData.Rows.Clear()
                ListData.Merge(_DT, True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' EndEdit commits the pending edit, then each binding re-reads its control value from the data
    ''' source; ListWrite mirrors this with WriteValue.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        Dim _Bind As System.Windows.Forms.Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim _Bind As System.Windows.Forms.Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' With no current position this returns a new detached row that has the table's columns. If
    ''' the current row is deleted or detached, AcceptChanges drops deleted rows and the lookup
    ''' repeats.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then Return ListData.NewRow()
        Dim _DR As DataRow
        _DR = CType(ListBind.Current, DataRowView).Row
        If _DR.RowState = DataRowState.Deleted OrElse _DR.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            _DR = ListPosition()
        End If
        Return _DR
    End Function

    Public Function ListCount() As Integer
        If ListData Is Nothing Then Return 0
        ' Counts the items in the binding's view, not the raw table rows.
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim _PQ As New JS_ParaFR
        _PQ.ReportID = "CLL"
        FR.MenuFR.ReportShow(_PQ)
    End Sub

End Class
