' Maintains allowance documents: a list of headers bound through ListBind, plus per-header detail
' (employee amount) and gift tables, all read and written by stored procedures on the shared
' JS_SVR command object. ListLoad fills ListData; ListAdd or ListCopy append a row; ListSave sends
' the current row and stores the MRowID the server returns; DetailSave and GiftSave then send
' their tables tagged with SessionID. Every method that works on the current header gets it from
' ListPosition, so the binding source's current row decides what is saved, deleted or loaded. Each
' call clears JS_SVR's parameters before adding its own, so calls must not overlap.
Imports Welvotro.Libs

Public Class HS_clsAllowance
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte

    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    Public Property DetailData As DataTable
    Public Property GiftData As DataTable

#Region "Khai bao qua trinh mac dinh cua SBO"
    ''' <summary>
    ''' Empty tables let ListCount and ListPosition run before any load. ListBind gets a data source
    ''' only in ListQuery.
    ''' </summary>
    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        DetailData = New DataTable
        GiftData = New DataTable
    End Sub
#End Region
#Region "Khai bao qua trinh xu ly du lieu"
    '=====================================================================================
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        ' Two modes. With IsTemp the single row found is merged into the current row by MRowID,
        ' which keeps the table and its bindings. Otherwise ListData is replaced and rebound.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowance_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim DtTemp As New DataTable
                DtTemp = .ReturnDataTable
                ' An empty result leaves the current row as it was.
                If (DtTemp IsNot Nothing AndAlso DtTemp.Rows.Count > 0) Then
                    JS_Data.JS_UpdateRow(DtTemp.Rows(0), ListPosition, "MRowID")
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
        Dim Row = ListPosition()
        ' Quotes in the key are doubled before they go into the filter text, so O'K becomes
        ' 'O''K'.
        Dim _Where = " WHERE (H.MRowID='" & Replace(Row("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' The new row starts with an empty MRowID, which ListSave later replaces with the server's
    ''' value.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim Row = ListData.NewRow
        With Row
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("AllowanceID") = ""
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(Row)
        ' MoveLast makes the new row current so ListPosition returns it. ListRead then refreshes
        ' the bound controls from its defaults.
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function
    ''' <summary>
    ''' Only AllowanceID and the memos come from the current row. MRowID and BranchID are reset and
    ''' PeriodID takes the login period, as in ListAdd.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim Current = ListPosition()
        Dim Row = ListData.NewRow
        With Row
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("PeriodID") = JS_PeriodID
            .Item("AllowanceID") = Current("AllowanceID")
            .Item("Memo1") = Current("Memo1")
            .Item("Memo2") = Current("Memo2")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(Row)
        ListBind.MoveLast()
        ListRead()
        Return Row
    End Function
    ''' <summary>
    ''' Only the server record is deleted. The local row stays in ListData until the list is
    ''' reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowance_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim DtResult As New DataTable
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowance_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row.Item("MRowID"))
            .SqlParaAdd("@BranchID", Row.Item("BranchID"))
            .SqlParaAdd("@PeriodID", Row.Item("PeriodID"))
            .SqlParaAdd("@AllowanceID", Row.Item("AllowanceID"))
            .SqlParaAdd("@Memo1", Row.Item("Memo1"))
            .SqlParaAdd("@Memo2", Row.Item("Memo2"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            DtResult = .ReturnDataTable

        End With
        ' With no result rows the row keeps its old MRowID and the save is reported as failed.
        ' Otherwise the returned key is copied back and IsReturn gives the result.
        If DtResult.Rows.Count > 0 Then
            Row.Item("MRowID") = DtResult.Rows(0).Item("MRowID")
            ListWrite()
            Return CBool(DtResult.Rows(0).Item("IsReturn"))
        End If
        Return False
    End Function
    '=====================================================================================
    Public Sub ListRead()
        ' EndEdit commits any pending edit first. ReadValue then copies each data source value
        ' into its control, the reverse of ListWrite.
        ListBind.EndEdit()
        For Each bdg As Binding In ListBind.CurrencyManager.Bindings
            bdg.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        ' WriteValue pushes control contents into the row, so methods that send header fields call
        ' ListWrite first.
        For Each bdg As Binding In ListBind.CurrencyManager.Bindings
            bdg.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        ' With no rows, a detached blank row is returned so callers can index columns without a
        ' null check. Its fields hold DBNull.
        If (ListBind.Count <= 0) Then Return ListData.NewRow
        Dim Row As DataRow
        Row = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges discards rows marked deleted, and then the lookup is tried again on the
        ' new current row.
        If (Row.RowState = DataRowState.Deleted OrElse Row.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            Row = ListPosition()
        End If
        Return Row
    End Function
    Public Function ListCount() As Integer
        If (ListBind Is Nothing) Then Return 0
        Return ListBind.Count
    End Function
    Public Sub ListPrint()
        ' The report opens only if the preparation procedure succeeded. It is keyed by SessionID
        ' and the output name.
        If RunSP() = False Then Exit Sub
        Dim Para As New JS_ParaFR
        Para.ReportID = MenuID
        FR.MenuFR.ReportShow(Para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_prtAllowance"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
#End Region
#Region "Bang Details anh xa voi trang master"
    Public Sub DetailLoad()
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            ' IsTemp is always 0 here, as in GiftLoad.
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailSave() As Boolean
        Dim i As Integer
        ' Unchanged rows are marked Added so TableSave sends every remaining row, not just edited
        ' ones. Deleted rows keep their state, and Modified rows stay Modified.
        For i = 0 To DetailData.Rows.Count - 1
            If (DetailData.Rows(i).RowState = DataRowState.Deleted) Then Continue For
            If (DetailData.Rows(i).RowState = DataRowState.Unchanged) Then DetailData.Rows(i).SetAdded()
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter maps to the DataTable column of the same name, with the given SQL
            ' type and size.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@Amount", SqlDbType.Decimal, 18, "Amount")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@RefRowID", SqlDbType.VarChar, 15, "RefRowID")
            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' Defaults keep the new row's columns free of DBNull before it is saved.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim Row = DetailData.NewRow
        With Row
            .Item("EmpRowID") = ""
            .Item("Amount") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("RefRowID") = ""
        End With
        DetailData.Rows.Add(Row)
        Return Row
    End Function
    ''' <summary>
    ''' Replaces DetailData with the rows the import procedure returns for the current output name.
    ''' Earlier unsaved detail rows are dropped.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Get()
        ' ListWrite first, so AllowanceID, BranchID and PeriodID typed into controls reach the row
        ' before they are sent.
        ListWrite()
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@AllowanceID", Row("AllowanceID"))
            .SqlParaAdd("@BranchID", Row("BranchID"))
            .SqlParaAdd("@PeriodID", Row("PeriodID"))
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Family(ByVal _Date2 As Date, ByVal _Month1 As Integer, ByVal _Month2 As Integer, ByVal _Amount As Decimal)
        ' The date, month range and amount are passed straight to the procedure. Only BranchID
        ' comes from the header, after ListWrite has updated it.
        ListWrite()
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceDetail_Family"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", Row("BranchID"))
            .SqlParaAdd("@Date2", _Date2)
            .SqlParaAdd("@Month1", _Month1)
            .SqlParaAdd("@Month2", _Month2)
            .SqlParaAdd("@Amount", _Amount)
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)

    End Sub
#End Region

#Region "Gifts"
    Public Sub GiftLoad()
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceGift_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            GiftData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Replaces GiftData with computed rows for this session and the current AllowanceID.
    ''' </summary>
    Public Sub GiftCalc()
        Dim Row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceGift_Calc"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@AllowanceID", Row("AllowanceID"))
            GiftData = .ReturnDataTable
        End With
    End Sub
    Public Function GiftCheck() As Boolean
        ' Menu HSA skips the check and is treated as passing.
        If MenuID.Equals("HSA") Then Return True
        Dim DtResult As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceGift_Check"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            DtResult = .ReturnDataTable
        End With
        ' No rows from the check means the gift totals passed. Any rows are shown in a dialog with
        ' a message saying the gift total must be close to the computed allowance, and the method
        ' returns False.
        If (DtResult.Rows.Count <= 0) Then Return True
        With New AP.AP_frmShowData
            .GridID = "HSGE"
            .Msg = "TỔng giá trị hiện vật phải chi trả phải gần bằng (~) giá trị phụ cấp đã tính."
            .Data = DtResult
            .ShowDialog()
        End With
        Return False
    End Function
    Public Function GiftSave() As Boolean
        Dim i As Integer
        ' Same state handling as DetailSave: every non-deleted row is sent as Added or Modified.
        For i = 0 To GiftData.Rows.Count - 1
            If (GiftData.Rows(i).RowState = DataRowState.Deleted) Then Continue For
            If (GiftData.Rows(i).RowState = DataRowState.Unchanged) Then GiftData.Rows(i).SetAdded()
            GiftData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spAllowanceGift_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@GiftName", SqlDbType.NVarChar, 100, "GiftName")
            .SqlParaAdd("@GiftUM", SqlDbType.NVarChar, 15, "GiftUM")
            .SqlParaAdd("@GiftQty", SqlDbType.Decimal, 18, "GiftQty")
            .SqlParaAdd("@GiftPrice", SqlDbType.Decimal, 18, "GiftPrice")
            .SqlParaAdd("@GiftAmt", SqlDbType.Decimal, 18, "GiftAmt")
            Return .TableSave(GiftData)
        End With
    End Function

#End Region

End Class
