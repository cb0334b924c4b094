' Manages document header rows keyed by MRowID for one transaction type (Trans) and their detail
' lines. Headers are queried with FA_spPreCostAllo_Find into ListData, and saved or deleted by
' procedures on JS_SVR. Detail lines are loaded for a document or calculated from PeriodID,
' BranchID, IsBranch and iData, then stored in bulk. The ListBind current row, chosen by
' ListPosition, is the document that every header member works on. SessionID is the common key
' tying DetailSave, ListSave, temporary DetailLoad and printing together.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs.JS_Utils
Imports Welvotro.FR

Public Class FA_clsPreCostAllo

    Public Property SessionID As String

    ''' <summary>
    ''' Passed to FA_spPreCostAllo_Save; only the value 2 lets ListExists query the server.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Trans() As JS_clsTrans

    Public Property PeriodID As String
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property IsBranch As Boolean

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource

    Public Property DetailData As New DataTable

    ''' <summary>
    ''' With IsTemp False the list is replaced and rebound. With IsTemp True the list stays, and the
    ''' first returned row is handed to JS_UpdateRow together with the current row and the key name
    ''' MRowID. An empty result leaves the current row untouched.
    ''' </summary>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAllo_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim dt As New DataTable
                dt = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal _Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes in MRowID are doubled so the value stays inside the literal, e.g. ab'c
        ' becomes 'ab''c'.
        Dim Where As String = " WHERE (G.MRowID='" & Replace(dr("MRowID").ToString, "'", "''") & "')"
        ListQuery(Where, True)
    End Sub

    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        End If
        Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
        If (dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            dr = ListPosition()
        End If
        Return dr
    End Function

    Public Sub ListRead()
        ListBind.EndEdit()
        For Each Bnd As Binding In ListBind.CurrencyManager.Bindings
            Bnd.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each Bnd As Binding In ListBind.CurrencyManager.Bindings
            Bnd.WriteValue()
        Next
    End Sub

    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        With dr
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            ' iApp is 1 when Trans.IsApp is set, otherwise 3; the row stays in the Added state.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    Public Function ListCopy() As DataRow
        ' Only Memo1, Memo2, ObjectID and iData come from the source row. Keys and document number
        ' are blank, and date, branch and creator come from the current session values.
        Dim dr As DataRow = ListPosition()
        Dim drv As DataRow = ListData.NewRow
        With drv
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_CurrentDate
            .Item("Memo1") = dr("Memo1")
            .Item("Memo2") = dr("Memo2")
            .Item("ObjectID") = dr("ObjectID")
            .Item("BranchID") = JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = dr("iData")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drv)
        ' Marks the copy Unchanged, unlike ListAdd, and also accepts every other pending change in
        ' ListData.
        ListData.AcceptChanges()
        ListBind.MoveLast()
        ListRead()
        Return drv
    End Function

    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAllo_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            ' Only MRowID identifies the document here; period, branch and iData are sent as empty
            ' or zero.
            .SqlParaAdd("@PeriodID", "")
            .SqlParaAdd("@BranchID", "")
            .SqlParaAdd("@iData", 0)
            Return .ExecNonQuery
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAllo_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@DocumentID", dr("DocumentID"))
            .SqlParaAdd("@DocumentDate", dr("DocumentDate"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@ObjectID", dr("ObjectID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@TransID", dr("TransID"))
            .SqlParaAdd("@iData", dr("iData"))
            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@SysID", dr("SysID"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            ' The procedure answers with a table rather than a row count.
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            ' Writing the server key back means later ListEdit, ListDel, DetailLoad and ListPrint
            ' address the saved document.
            dr("MRowID") = dt.Rows(0)("MRowID")
            ListRead()
            ' IsReturn from the first row is the result, converted to Boolean; no rows means
            ' False.
            Return dt.Rows(0)("IsReturn")
        End If
        Return False
    End Function

    Public Function ListExists() As Boolean
        ' Any iSave other than 2 returns False. Otherwise a parameterized text query reports
        ' whether the current DocumentID already exists in GA_tblEntry.
        If iSave <> 2 Then Return False
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr("DocumentID"))
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    Public Sub ListPrint()
        ' GA_prtEntry1 must succeed for the same SessionID before report GJ1 is shown; on failure
        ' nothing is displayed.
        If Not RunSP() Then Exit Sub
        Dim dr As DataRow = ListPosition()
        Dim para As New JS_ParaFR
        With para
            .MenuID = Trans.TransID
            .ReportID = "GJ1"
            .IsFooterPrt = SetupAP.IsFooterPrt
            .MRowID = dr("MRowID")
            .EntryID = dr("DocumentID")
            .SessionID = SessionID
        End With
        MenuFR.ReportShow(para)
    End Sub

    ''' <summary>
    ''' Fills the print data for SessionID with an empty OffsetID and the current JS_OutputName; the
    ''' result is ExecNonQuery's value.
    ''' </summary>
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_prtEntry1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OffsetID", "")
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function

    Public Sub DetailLoad(ByVal _IsTemp As Boolean)
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAllo_Load"
            .SqlParaClear()
            ' With _IsTemp True the SessionID goes into the @MRowID slot, so lines stored under
            ' the session are read instead of the document's; DetailData is replaced either way.
            .SqlParaAdd("@MRowID", IIf(_IsTemp, SessionID, dr("MRowID")))
            .SqlParaAdd("@IsTemp", _IsTemp)
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Recomputes the lines from PeriodID, BranchID, IsBranch and iData, which must be set first,
    ''' and replaces DetailData without saving anything.
    ''' </summary>
    Public Sub DetailAllo()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAllo_Calc"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@IsBranch", IsBranch)
            .SqlParaAdd("@iData", iData)
            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            ' SetAdded only works on Unchanged rows, hence the checks. Every loaded or calculated
            ' line becomes Added and is sent by TableSave, while Modified rows keep their state
            ' and Deleted rows are skipped.
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spPreCostAtmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' The fourth argument names the DetailData column feeding each parameter, so TableSave
            ' can fill them row by row while SessionID stays fixed for all rows.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@PreRowID", SqlDbType.VarChar, 15, "PreRowID")
            .SqlParaAdd("@AlloAmt", SqlDbType.Decimal, 18, "AlloAmt")
            .SqlParaAdd("@AlloLife", SqlDbType.Int, 18, "AlloLife")
            .SqlParaAdd("@AlloAcctID", SqlDbType.VarChar, 20, "AlloAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            Return .TableSave(DetailData)
        End With
    End Function

End Class
