' Handles result entries: a list of result rows bound through ListBind, plus an index table in
' IndexData for the current row, all read and written through JS_SVR stored procedures. ListLoad
' fills the whole list, while ListEdit refreshes only the current row from the server by its
' MRowID. ListSave sends the current row along with iSave, MenuID and SessionID, then writes the
' returned MRowID back into it. The index methods load or save IndexData for that same row.
' SessionID is passed to ListSave, IndexSave and the print procedure alike.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Public Class HK_clsResult
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property IndexData As DataTable
    Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        IndexData = New DataTable
    End Sub

    ''' <summary>
    ''' One find procedure serves two modes. With isTemp False, its result replaces ListData and is
    ''' rebound. With isTemp True, only the first returned row is merged into the current row by
    ''' JS_UpdateRow on MRowID, and an empty or missing result changes nothing.
    ''' </summary>
    Private Sub ListQuery(ByVal Where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResult_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", Where)
            If isTemp Then    '=====[ITEM MODE]
                Dim sTable As DataTable = .ReturnDataTable
                If sTable IsNot Nothing AndAlso sTable.Rows.Count > 0 Then
                    JS_UpdateRow(sTable.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal Where As String)
        Call ListQuery(Where, False)
    End Sub
    Public Sub ListEdit()
        Dim nRow As DataRow = ListPosition()
        ' Single quotes in the id are doubled before it is spliced into the filter, so an MRowID
        ' of A'1 becomes WHERE (H.MRowID='A''1').
        Dim nWhere As String = " WHERE (H.MRowID='" & Replace(nRow("MRowID").ToString(), "'", "''") & "')"
        Call ListQuery(nWhere, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim nRow As DataRow = ListData.NewRow
        JS_FixNull(nRow)
        With nRow
            ' New rows start with the session branch and period, Periodic set to M, and the login
            ' as creator.
            .Item("BranchID") = JS_BranchID
            .Item("Periodic") = "M"
            .Item("PeriodID") = JS_PeriodID
            .Item("iApp") = 3           '-------[Plan App]
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(nRow)
        ListBind.MoveLast()
        ' ListRead refreshes the bound controls so they show these defaults at once.
        ListRead()
        Return nRow
    End Function

    Public Function ListDel() As Boolean
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResult_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", nRow("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResult_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", nRow("MRowID"))
            .SqlParaAdd("@BranchID", nRow("BranchID"))
            .SqlParaAdd("@ClassID", nRow("ClassID"))
            .SqlParaAdd("@Periodic", nRow("Periodic"))
            .SqlParaAdd("@PeriodID", nRow("PeriodID"))
            .SqlParaAdd("@ObjectID", nRow("ObjectID"))
            .SqlParaAdd("@Memo1", nRow("Memo1"))
            .SqlParaAdd("@Memo2", nRow("Memo2"))
            .SqlParaAdd("@iApp", nRow("iApp"))
            .SqlParaAdd("@GMRowID", nRow("GMRowID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            Dim zTable As DataTable = .ReturnDataTable
            ' The first returned row supplies the saved MRowID, which is written back so later
            ' saves, deletes and index calls use it. IsReturn then becomes the result, converted
            ' to Boolean. If no row comes back, the result is False.
            If zTable.Rows.Count > 0 Then
                nRow("MRowID") = zTable.Rows(0).Item("MRowID")
                ListRead()
                Return zTable.Rows(0).Item("IsReturn")
            End If
            Return False
        End With
    End Function

    Public Function ListErrors() As Boolean
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResult_Exs"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", nRow("MRowID"))
            .SqlParaAdd("@GMRowID", nRow("GMRowID"))
            .SqlParaAdd("@PeriodID", nRow("PeriodID"))
            .SqlParaAdd("@ObjectID", nRow("ObjectID"))
            Dim zTable As DataTable = .ReturnDataTable()
            ' Any returned row means these objects already have an entry. They are listed in a
            ' modal dialog, and True is returned once it closes. An empty result returns False
            ' with no dialog.
            If zTable.Rows.Count > 0 Then
                '-------------------------------------
                Dim nFrm As New AP_frmShowData
                With nFrm
                    .GridID = "HKR"
                    .Msg = "Những đối tượng này (NV/BP/CTY) đã có phiếu nhập kết quả mục tiêu."
                    .Data = zTable
                End With
                nFrm.ShowDialog()
                '-------------------------------------
                Return True
            End If
            Return False
        End With
    End Function

    ''' <summary>
    ''' Same current-row lookup as in the class list. An empty position yields a detached
    ''' placeholder row, and a deleted or detached row is cleared by AcceptChanges before retrying.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Dim aNew As DataRow = ListData.NewRow
            JS_FixNull(aNew)
            Return aNew
        Else
            Dim aRow As DataRow = CType(ListBind.Current, DataRowView).Row
            If aRow.RowState = DataRowState.Deleted OrElse aRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                Return ListPosition()
            Else
                Return aRow
            End If
        End If
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each nBinding As Binding In ListBind.CurrencyManager.Bindings
            nBinding.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each nBinding As Binding In ListBind.CurrencyManager.Bindings
            nBinding.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        ' ListBind has a public setter, so it can be Nothing here. That case returns 0 instead of
        ' throwing.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report is shown only when HK_prtResult succeeds for this session.
        If RunSP() = False Then Exit Sub
        Dim nPara As New JS_ParaFR
        nPara.ReportID = MenuID
        Call FR.FR_MenuFR.ReportShow(nPara)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_prtResult"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#Region "[INDEX HELP(4)]"
    ''' <summary>
    ''' This loads index rows by the current row's MRowID and GMRowID with IsTemp 0. Index_Get below
    ''' fetches them by GMRowID, PeriodID and ObjectID instead. Both replace IndexData outright.
    ''' </summary>
    Public Sub IndexLoad()
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResultIndex4_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", nRow("MRowID"))
            .SqlParaAdd("@GMRowID", nRow("GMRowID"))
            .SqlParaAdd("@IsTemp", 0)
            IndexData = .ReturnDataTable()
        End With
    End Sub

    Public Function IndexSave() As Boolean
        ' Rows loaded as Unchanged are marked Added, so every non-deleted row reaches TableSave
        ' with a changed state. Deleted rows are skipped and keep their state.
        For i As Integer = 0 To IndexData.Rows.Count - 1
            If IndexData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If IndexData.Rows(i).RowState = DataRowState.Unchanged Then IndexData.Rows(i).SetAdded()
            IndexData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResultIndex4_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names the IndexData column its value is taken from for every row,
            ' with the type and size given here.
            .SqlParaAdd("@Index4ID", SqlDbType.VarChar, 20, "Index4ID")
            .SqlParaAdd("@ValueID", SqlDbType.VarChar, 10, "ValueID")
            .SqlParaAdd("@ValueR4", SqlDbType.Decimal, 18, "ValueR4")
            .SqlParaAdd("@ScoreR4", SqlDbType.Decimal, 18, "ScoreR4")
            .SqlParaAdd("@IsFixed", SqlDbType.Bit, 2, "IsFixed")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            Return .TableSave(IndexData)
        End With
    End Function
    Public Sub Index_Get()
        Dim nRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HK_spResultIndex4_Get"
            .SqlParaClear()
            .SqlParaAdd("@GMRowID", nRow("GMRowID"))
            .SqlParaAdd("@PeriodID", nRow("PeriodID"))
            .SqlParaAdd("@ObjectID", nRow("ObjectID"))
            IndexData = .ReturnDataTable()
        End With
    End Sub
#End Region

End Class
