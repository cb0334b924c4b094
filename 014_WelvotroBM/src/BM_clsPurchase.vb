' Manages purchase header records and their detail lines for a data-entry screen, sending every
' command through the shared JS_SVR object. Header rows live in ListData and reach bound controls
' through ListBind; most operations act on the row returned by ListPosition, which is the
' binding's current row. A header is added or copied locally, can be checked with ListExists, and
' is then saved by a stored procedure that returns the server MRowID, which is written back into
' the row. Detail lines are loaded into DetailData and sent in one table save tagged with
' SessionID. Printing runs a preparation procedure first and opens the report only if it succeeds.
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraPivotGrid.Data
Imports Welvotro.Libs
Imports Welvotro.SVR
Public Class BM_clsPurchase
  Property SessionID As String
  Property iSave As Byte
  Property IsLoading As Boolean = False
  Property MenuID As String
  Property ListBind As BindingSource
  Property ListData As DataTable = New DataTable
  Property DetailData As DataTable = New DataTable

  Sub New()
    ListBind = New BindingSource
  End Sub
#Region "List Temp"
  'Tìm kiếm danh sách
  Private Sub ListQuery(_Where As String, IsTemp As Boolean)
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_spPurchase_Find"
      ' JS_SVR keeps its parameters between commands, so each method clears them before adding its
      ' own.
      .SqlParaClear()
      .SqlParaAdd("@UserID", JS_LoginID)
      .SqlParaAdd("@MenuID", MenuID)
      .SqlParaAdd("@Where", _Where)
      ' In temp mode ListData is not replaced; only the first returned row is handed to
      ' JS_UpdateRow with the current list row, so the list keeps its position.
      If IsTemp Then
        Dim dt = New DataTable
        dt = .ReturnDataTable
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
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
    Dim r As DataRow = ListPosition()
    ' Single quotes are doubled so a key such as A'1 becomes 'A''1' and stays inside the SQL
    ' literal.
    Dim _Where As String = " WHERE (B.MRowID='" & Replace(r("MRowID").ToString(), "'", "''") & "')"
    ListQuery(_Where, True)
  End Sub
#End Region
#Region "List Table"
  'Khởi tạo dòng
  Public Function ListAdd() As DataRow
    Dim r As DataRow = ListData.NewRow
    With r
      ' An empty MRowID marks an unsaved row; ListSave replaces it with the key returned by the
      ' server.
      .Item("MRowID") = ""
      .Item("BranchID") = JS_BranchID
      .Item("PeriodID") = JS_PeriodID
      .Item("ApplyID") = "IT"
      .Item("Memo1") = ""
      .Item("Memo2") = ""
      .Item("CreatorID") = JS_LoginID
    End With
    ListData.Rows.Add(r)
    ' MoveLast makes the new row current, which ListPosition and ListSave depend on, and ListRead
    ' then refreshes the bound controls.
    ListBind.MoveLast()
    ListRead()
    Return r
  End Function
  Public Function ListCopy() As DataRow
    Dim r As DataRow = ListPosition()
    Dim dr As DataRow = ListData.NewRow
    With dr
      ' A copy keeps the period, apply ID and memos of the current row, but takes branch and
      ' creator from the logged-in session and gets a blank key.
      .Item("MRowID") = ""
      .Item("BranchID") = JS_BranchID
      .Item("PeriodID") = r("PeriodID")
      .Item("ApplyID") = r("ApplyID")
      .Item("Memo1") = r("Memo1")
      .Item("Memo2") = r("Memo2")
      .Item("CreatorID") = JS_LoginID
    End With
    ListData.Rows.Add(dr)
    ListBind.MoveLast()
    ListRead()
    Return dr
  End Function
  'Xoá dòng
  Public Function ListDel() As Boolean
    Dim r As DataRow = ListPosition()
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_spPurchase_Del"
      .SqlParaClear()
      ' Only the server record is removed here; ListData itself is not changed by this method.
      .SqlParaAdd("@MRowID", r("MRowID"))
      .SqlParaAdd("@MenuID", MenuID)
      Return .ExecNonQuery
    End With
  End Function
  'Bắt đầu lưu
  Public Function ListSave() As Boolean
    Dim r As DataRow = ListPosition()
    Dim dt As New DataTable
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_spPurchase_Save"
      .SqlParaClear()
      .SqlParaAdd("@MRowID", r("MRowID"))
      .SqlParaAdd("@BranchID", r("BranchID"))
      .SqlParaAdd("@PeriodID", r("PeriodID"))
      .SqlParaAdd("@ApplyID", r("ApplyID"))
      .SqlParaAdd("@Memo1", r("Memo1"))
      .SqlParaAdd("@Memo2", r("Memo2"))
      .SqlParaAdd("@CreatorID", JS_LoginID)
      .SqlParaAdd("@MenuID", MenuID)
      .SqlParaAdd("@iSave", iSave)
      .SqlParaAdd("@SessionID", SessionID)
      dt = .ReturnDataTable
    End With
    ' The procedure is read as returning one row holding the new MRowID and an IsReturn flag; an
    ' empty result counts as failure.
    If dt.Rows.Count > 0 Then
      r("MRowID") = dt.Rows(0)("MRowID")
      ListRead()
      Return dt.Rows(0)("IsReturn")
    End If
    Return False 'Neu that bai
  End Function
  'Kiểm tra trùng lặp khi Insert
  Public Function ListExists() As Boolean
    ' A row counts as a duplicate when BM_tblPurchase already holds the same branch, period and
    ' apply ID; for other iSave values no query runs.
    If iSave <> 2 Then Return False
    Dim r As DataRow = ListPosition()
    Dim dt As DataTable = New DataTable
    With JS_SVR
      .SqlCmdType = CommandType.Text
      .SqlText = "SELECT PeriodID FROM BM_tblPurchase 
                WHERE (PeriodID=@PeriodID) AND (ApplyID=@ApplyID) AND (BranchID=@BranchID)"
      .SqlParaClear()
      .SqlParaAdd("@BranchID", r("BranchID"))
      .SqlParaAdd("@PeriodID", r("PeriodID"))
      .SqlParaAdd("@ApplyID", r("ApplyID"))
      dt = .ReturnDataTable
    End With
    If dt.Rows.Count > 0 Then Return True
    Return False
  End Function
#End Region
#Region "List Common"
  'Vị trí dòng hiện tại
  Public Function ListPosition() As DataRow
    ' With no rows a new detached row is returned, so callers can still read columns, though its
    ' values are only the table defaults.
    If ListBind.Count <= 0 Then
      Return ListData.NewRow
    End If
    Dim r As DataRow = CType(ListBind.Current, DataRowView).Row
    ' AcceptChanges commits pending deletions, removing deleted rows from the table, and the
    ' recursive call then takes whichever row is current afterwards.
    If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then
      ListData.AcceptChanges()
      r = ListPosition()
    End If
    Return r
  End Function
  Public Sub ListRead()
    ' EndEdit commits any pending edit before values are moved; ListRead copies data into the
    ' controls and ListWrite copies the other way.
    ListBind.EndEdit()
    Dim bd As Binding
    For Each bd In ListBind.CurrencyManager.Bindings
      bd.ReadValue()
    Next
  End Sub
  Public Sub ListWrite()
    ListBind.EndEdit()
    Dim bd As Binding
    For Each bd In ListBind.CurrencyManager.Bindings
      bd.WriteValue()
    Next
  End Sub
  Public Function ListCount() As Integer
    If ListBind Is Nothing Then Return 0
    Return ListBind.Count
  End Function
#End Region

#Region "Print"
  Public Sub ListPrint()
    ' The report is shown only after BM_prtPurchase succeeds for this SessionID.
    If Not PrintSP() Then Return
    Dim fr As JS_ParaFR = New JS_ParaFR() With {
                              .ReportID = MenuID
                              }

    Welvotro.FR.MenuFR.ReportShow(fr)
  End Sub
  Private Function PrintSP() As Boolean
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_prtPurchase"
      .SqlParaClear()
      .SqlParaAdd("@SessionID", SessionID)
      .SqlParaAdd("@OutputName", JS_OutputName)
      Return .ExecNonQuery
    End With
  End Function

#End Region

#Region "Detail"
  'Tìm kiếm dữ liệu form detail
  Public Sub DetailLoad()
    Dim r As DataRow = ListPosition()
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_spPurchaseDetail_Load"
      .SqlParaClear()
      .SqlParaAdd("@MRowID", r("MRowID"))
      .SqlParaAdd("@ApplyID", r("ApplyID"))
      .SqlParaAdd("@IsTemp", 0)
      DetailData = .ReturnDataTable
    End With
  End Sub

  Public Function DetailSave() As Boolean
    Dim I As Integer
    ' Unchanged rows are marked Added so the save sees every kept row as pending; for example,
    ' with three loaded rows, one edited and one deleted, TableSave gets one Modified, one Added
    ' and one Deleted row.
    For I = 0 To DetailData.Rows.Count - 1
      If DetailData.Rows(I).RowState = DataRowState.Deleted Then Continue For
      If DetailData.Rows(I).RowState = DataRowState.Unchanged Then
        DetailData.Rows(I).SetAdded()
      End If
      DetailData.Rows(I).EndEdit()
    Next

    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_spPurchaseDetail_Save"
      .SqlParaClear()
      .SqlParaAdd("@SessionID", SessionID)
      ' Each parameter is paired with the DetailData column of the same name.
      .SqlParaAdd("@DetailID", SqlDbType.VarChar, 20, "DetailID")
      .SqlParaAdd("@UMID", SqlDbType.VarChar, 20, "UMID")
      .SqlParaAdd("@BudgetQty", SqlDbType.Decimal, 20, "BudgetQty")
      .SqlParaAdd("@BudgetAmt", SqlDbType.Decimal, 20, "BudgetAmt")
      .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
      Return .TableSave(DetailData)
    End With
  End Function
  'Khởi tạo dòng
  Public Function DetailNew() As DataRow
    ' The new line exists only in DetailData until DetailSave sends it.
    Dim r As DataRow = DetailData.NewRow
    With r
      .Item("DetailID") = ""
      .Item("UMID") = ""
      .Item("BudgetQty") = 0
      .Item("BudgetAmt") = 0
      .Item("Remark") = ""
    End With
    DetailData.Rows.Add(r)
    Return r
  End Function
  'Lay thong tin theo ApplyID
  Public Sub DetailGet()
    Dim r As DataRow = ListPosition()
    With JS_SVR
      .SqlCmdType = CommandType.StoredProcedure
      .SqlText = "BM_spPurchaseDetail_Get"
      .SqlParaClear()
      ' Unlike DetailLoad, this fills DetailData from the apply ID alone, without the header's
      ' MRowID.
      .SqlParaAdd("@ApplyID", r("ApplyID"))
      DetailData = .ReturnDataTable
    End With
  End Sub
#End Region

End Class
