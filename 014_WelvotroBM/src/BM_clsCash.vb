' Holds the cash budget header list and its detail lines for one screen, and reads and writes them
' through stored procedures. Every server call reuses the shared JS_Common.JS_SVR object by
' setting the command type, clearing the parameters, adding new ones and then executing. ListData
' is bound through ListBind, and ListPosition supplies the current header row to the edit, copy,
' save, delete and detail methods. SessionID links the header save, the detail save and the print
' procedure on the server, so it must be set before any of them is called.
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class BM_clsCash
    Property SessionID As String
    ''' <summary>
    ''' Passed to the save procedure; ListExists performs its check only when this value is 2.
    ''' </summary>
    Property iSave As Byte

    Property IsLoading As Boolean = False
    Property MenuID As String
#Region "Pro -List"

    Property ListBind As BindingSource
    Property ListData As DataTable = New DataTable()
    Property DetailData As DataTable = New DataTable()

    Public Sub New()
        ListBind = New BindingSource()
    End Sub

    ''' <summary>
    ''' When IsTemp is True, only the current row is refreshed in place from the first returned row,
    ''' matched on MRowID. An empty result leaves that row as it was. When IsTemp is False, the
    ''' whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCash_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim _Data As New DataTable
                _Data = .ReturnDataTable
                If Not _Data Is Nothing AndAlso _Data.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(_Data.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim _Item As DataRow = ListPosition()
        ' Single quotes are doubled because the value is placed inside a literal WHERE fragment;
        ' for example, O'1 becomes 'O''1'.
        Dim _Where As String = " WHERE (B.MRowID='" & Replace(_Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ' Add/Copy/Save/Del
    ' For ListAdd Edit
    Public Function ListAdd() As DataRow
        ' An empty MRowID marks the row as unsaved until ListSave writes back the key from the
        ' server. MoveLast makes the new row current, and ListRead refreshes the bound controls.
        Dim _Item As DataRow = ListData.NewRow()
        With _Item
            .Item("MRowID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("PeriodID") = JS_Common.JS_PeriodID
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With

        ListData.Rows.Add(_Item)
        ListBind.MoveLast()
        ListRead()
        Return _Item
    End Function
    Public Function ListCopy() As DataRow
        Dim _Item As DataRow = ListPosition()
        ' The copy keeps the source row's period and memos but takes the branch and creator from
        ' the current login.
        Dim _ItemN As DataRow = ListData.NewRow()
        With _ItemN
            .Item("MRowID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("PeriodID") = _Item("PeriodID")
            .Item("Memo1") = _Item("Memo1")
            .Item("Memo2") = _Item("Memo2")
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With

        ListData.Rows.Add(_ItemN)
        ListBind.MoveLast()
        ListRead()
        Return _ItemN
    End Function
    Public Function ListDel() As Boolean
        Dim _Item As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCash_Del"
            .SqlParaClear()
            ' Deletion is by key on the server only; the local row is not removed here.
            .SqlParaAdd("@MRowID", _Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim _Item As DataRow = ListPosition()
        Dim _Data As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCash_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _Item("MRowID"))
            .SqlParaAdd("@BranchID", _Item("BranchID"))
            .SqlParaAdd("@PeriodID", _Item("PeriodID"))
            .SqlParaAdd("@Memo1", _Item("Memo1"))
            .SqlParaAdd("@Memo2", _Item("Memo2"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            ' The procedure is expected to return a row containing MRowID and IsReturn. MRowID is
            ' written back so a newly added row gets its key. No returned row means False.
            _Data = .ReturnDataTable
            If _Data.Rows.Count > 0 Then
                _Item("MRowID") = _Data.Rows(0)("MRowID")

                ListRead()
                Return _Data.Rows(0)("IsReturn")
            Else
                Return False
            End If
        End With
    End Function
    Public Function ListExists() As Boolean
        ' For any iSave other than 2 this reports False without querying. Otherwise it reports
        ' whether a header already exists for the current row's branch and period.
        If Not iSave = 2 Then Return False
        Dim _Item As DataRow = ListPosition()
        Dim _Data As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT PeriodID FROM BM_tblCash 
                WHERE (PeriodID=@PeriodID) AND (BranchID=@BranchID)"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", _Item("BranchID"))
            .SqlParaAdd("@PeriodID", _Item("PeriodID"))

            _Data = .ReturnDataTable
            If _Data.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ' Other Pro
    Public Function ListPosition() As DataRow
        ' With nothing bound, this returns a fresh row that is not added to ListData.
        If ListBind.Count <= 0 Then Return ListData.NewRow()
        Dim _Rtn As DataRow = CType(ListBind.Current, DataRowView).Row

        ' If the current row is deleted or detached, AcceptChanges drops it and the method calls
        ' itself again. Recursion ends once the list is empty or the current row is live.
        If _Rtn.RowState = DataRowState.Deleted OrElse _Rtn.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            _Rtn = ListPosition()
        End If

        Return _Rtn
    End Function
    ' read and Write
    Public Sub ListRead()
        ' EndEdit commits any pending edit first. ReadValue then copies row values into the
        ' controls, while ListWrite below pushes control values into the row.
        ListBind.EndEdit()
        For Each _bind As Binding In ListBind.CurrencyManager.Bindings
            _bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each _bind As Binding In ListBind.CurrencyManager.Bindings
            _bind.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        End If
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report opens only after the print procedure succeeds, and it uses MenuID as its
        ' report ID.
        If Not PrintSP() Then
            Exit Sub
        End If

        Dim _Para As JS_ParaFR = New JS_ParaFR() With {
            .ReportID = MenuID
        }
        FR.MenuFR.ReportShow(_Para)
    End Sub

    Private Function PrintSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_prtCash"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
#End Region
#Region "Pro - Detail"

    Public Sub DetailLoad()
        Dim _ListItem As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCashDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", _ListItem("MRowID"))
            .SqlParaAdd("@IsTemp", 0)

            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailSave() As Boolean
        ' Unchanged rows are marked Added so that TableSave sends every row that is not deleted,
        ' not only the edited ones. For example, with three loaded rows of which one was edited,
        ' the two unchanged rows become Added and the edited one stays Modified.
        For _i = 0 To DetailData.Rows.Count - 1
            If (DetailData.Rows(_i).RowState = DataRowState.Deleted) Then Continue For
            If (DetailData.Rows(_i).RowState = DataRowState.Unchanged) Then
                DetailData.Rows(_i).SetAdded()
            End If
            DetailData.Rows(_i).EndEdit()
        Next _i

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCashDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' These parameters map to DetailData columns by name, type and size, and TableSave
            ' fills them for each row.
            .SqlParaAdd("@PRTypeID", SqlDbType.VarChar, 20, "PRTypeID")
            .SqlParaAdd("@BudgetAmt", SqlDbType.Decimal, 20, "BudgetAmt")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        ' The defaults give the new line an empty type, a zero amount and no remark.
        Dim _Item As DataRow = DetailData.NewRow()
        With _Item
            .Item("PRTypeID") = ""
            .Item("BudgetAmt") = 0
            .Item("Remark") = ""
        End With

        DetailData.Rows.Add(_Item)
        Return _Item
    End Function

    ''' <summary>
    ''' Replaces DetailData with the result of BM_spCashDetail_Get, which is called without
    ''' parameters, so any current detail rows are discarded.
    ''' </summary>
    Public Sub PRTypeLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "BM_spCashDetail_Get"
            .SqlParaClear()

            DetailData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
