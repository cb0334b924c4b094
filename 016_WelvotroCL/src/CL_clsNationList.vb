' Keeps the nation list in a DataTable bound through ListBind, filled and saved via stored
' procedures on the shared JS_Common.JS_SVR object, with the delete, save and exists calls acting
' on the row ListPosition returns. ListLoad and ListImp both replace ListData and rebind, so a row
' reference held from before no longer belongs to the bound table.
Imports Welvotro.Libs
Public Class CL_clsNationList
    ''' <summary>
    ''' Read only by ListExists, which queries when it is 2; it is not sent with the save.
    ''' </summary>
    Public Property iSave As Byte
    Public Property ListData() As New DataTable
    Public Property ListBind() As New System.Windows.Forms.BindingSource

    '查询数据
    Public Sub ListLoad(_Where As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spNationList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ' The result replaces the table object, so ListBind has to be repointed at it, or the
            ' controls would keep showing the old rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Blank keys and names with IsLocked 0 are set before Rows.Add; the binding then moves to the
    ''' last item and the controls re-read.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim _DR As DataRow = ListData.NewRow
        With _DR
            .Item("NationID") = ""
            .Item("NationName1") = ""
            .Item("NationName2") = ""
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(_DR)
        ListBind.MoveLast()
        ListRead()
        Return _DR
    End Function

    Public Function ListCopy() As DataRow
        Dim _DR As DataRow = JS_Data.JS_CopyRow(ListData, ListBind.Position)
        With _DR
            ' The duplicate is unlocked whatever the source row held.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return _DR
    End Function
    Public Function ListDel() As Boolean
        ' Deletes the server record keyed by NationID only; the local row is left for the caller.
        Dim _DR As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spNationList_Del"
            .SqlParaClear()
            .SqlParaAdd("@NationID", _DR("NationID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim _DR As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spNationList_Save"
            .SqlParaClear()
            .SqlParaAdd("@NationID", _DR("NationID"))
            .SqlParaAdd("@NationName1", _DR("NationName1"))
            .SqlParaAdd("@NationName2", _DR("NationName2"))
            .SqlParaAdd("@IsLocked", _DR("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    Public Sub ListImp()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spNationList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            ' The import result becomes the new ListData, discarding the current rows, and is
            ' rebound.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData()
        End With
    End Sub
    Public Function ListExists() As Boolean
        ' Any other mode skips the lookup and reports False; mode 2 returns True when the server
        ' already holds the current NationID.
        If iSave <> 2 Then
            Return False
        Else
            Dim _DR As DataRow = ListPosition()
            Dim _DT As New DataTable
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT NationID FROM CL_tblNationList WHERE (NationID=@NationID)"
                .SqlParaClear()
                .SqlParaAdd("@NationID", _DR("NationID"))
                _DT = .ReturnDataTable
            End With
            If _DT.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        Dim _Bind As System.Windows.Forms.Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' EndEdit commits the pending edit, then each binding writes its control's value back to the
    ''' data source; ListRead mirrors this with ReadValue.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim _Bind As System.Windows.Forms.Binding
        For Each _Bind In ListBind.CurrencyManager.Bindings
            _Bind.WriteValue()
        Next
    End Sub

    Public Function ListPosition() As DataRow
        ' An empty table yields a new detached row. A deleted or detached current row makes
        ' AcceptChanges drop deleted rows, and then the lookup repeats.
        If ListData.Rows.Count <= 0 Then Return ListData.NewRow()
        Dim _DR As DataRow
        _DR = CType(ListBind.Current, DataRowView).Row
        If _DR.RowState = DataRowState.Deleted OrElse _DR.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            _DR = ListPosition()
        End If
        Return _DR
    End Function

    Public Function ListCount() As Integer

        Return ListBind.Count

    End Function

    Public Sub ListPrint()
        Dim _PQ As New JS_ParaFR
        _PQ.ReportID = "CLN"
        FR.MenuFR.ReportShow(_PQ)
    End Sub

End Class
