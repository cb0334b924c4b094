' Maintains safety-stock records as a header list with two detail tables, one per item and one per
' item group, and reads and writes all three through stored procedures on JS_SVR. ListData is
' bound through ListBind, and the current position of ListBind picks the header row that edit,
' copy, delete, save and detail loads work on. Detail saves send SessionID, not the header's
' MRowID, so the same SessionID has to be set before ListSave, ItemSave, GrpSave and ListPrint.
Option Strict Off
Option Explicit On
Imports Welvotro.Libs

Public Class IM_clsSafetyStock
    Private Property MenuID As String = "IML"
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property ListData As New DataTable
    Public Property ItemData As New DataTable
    Public Property GrpData As New DataTable
    Public Property ListBind As New BindingSource

    ''' <summary>
    ''' When isTemp is False, the result replaces the whole list. When it is True, only the current
    ''' row is refreshed from the first returned row, matched on MRowID, and an empty result leaves
    ''' that row as it was.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStock_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dt As DataTable = .ReturnDataTable
                If (dt Is Nothing = False AndAlso dt.Rows.Count > 0) Then JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
            Else
                ' ListData is a new table object after this, so the BindingSource must be pointed
                ' at it again or the controls would keep showing the old rows.
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Doubling apostrophes keeps the literal intact; for example, an MRowID of A'1 becomes
        ' 'A''1'.
        Dim where As String = " WHERE (G.MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        ' Null fields are fixed before the defaults below are set.
        JS_FixNull(dr)
        With dr
            .Item("BranchID") = JS_BranchID
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ' MoveLast makes the added row current, so ListPosition returns it and ListRead fills the
        ' bound controls from it.
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim dr As DataRow = ListPosition()
        Dim drNew As DataRow = ListData.NewRow
        ' JS_FixNull runs on the source row, which is then copied; unlike ListAdd, the dates are
        ' carried over from the source.
        JS_FixNull(dr)
        JS_CopyRow(dr, drNew)
        With drNew
            ' MRowID is blanked so the copy has no key of its own until ListSave writes back the
            ' one the save procedure returns.
            .Item("MRowID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(drNew)
        ListBind.MoveLast()
        ListRead()
        Return drNew
    End Function

    ''' <summary>
    ''' Returns the result of ExecNonTrans; the row stays in ListData, so the caller has to remove
    ''' it locally.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStock_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStock_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@StoreID", dr("StoreID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@Date1", dr("Date1"))
            .SqlParaAdd("@Date2", dr("Date2"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iApp", dr("iApp"))
            ' CreatorID always comes from the current login, not from the row's CreatorID column.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With
        ' When the save succeeds, the server key is written back so a new or copied row gets its
        ' MRowID, and the result is the returned IsReturn value. When no rows come back, the
        ' result is False and the row is unchanged.
        If (dt Is Nothing = False AndAlso dt.Rows.Count > 0) Then
            dr("MRowID") = dt.Rows(0)("MRowID")
            ListRead()
            Return dt.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' With no current position, such as an empty list, this returns a detached blank row, so
    ''' callers can still read dr("MRowID"). If the current row is deleted or detached,
    ''' AcceptChanges drops deleted rows and the call repeats until it finds a valid row or an empty
    ''' list.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim drRtn As DataRow
        If (ListBind.Position < 0) Then
            drRtn = ListData.NewRow
            JS_FixNull(drRtn)
        Else
            drRtn = CType(ListBind.Current, DataRowView).Row
            If (drRtn.RowState = DataRowState.Deleted OrElse drRtn.RowState = DataRowState.Detached) Then
                ListData.AcceptChanges()
                Return ListPosition()
            End If
        End If
        Return drRtn
    End Function

    Public Sub ListRead()
        Dim bind As Binding
        ' EndEdit commits pending edits first; ReadValue then pulls the data-source values into
        ' the bound control properties.
        ListBind.EndEdit()
        For Each bind In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        Dim bind As Binding
        ListBind.EndEdit()
        ' This is the reverse of ListRead: each control value is pushed back into the current row.
        For Each bind In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If (ListBind Is Nothing) Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_prtSafetyStock"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The report is only shown when the print procedure succeeds.
            If Not .ExecNonTrans() Then Exit Sub
        End With
        ' Runs only after the print procedure reports success.
        FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = MenuID})
    End Sub

#Region "Item"

    Public Sub ItemLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStockItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            ' @IsTmp is always 0 here.
            .SqlParaAdd("@IsTmp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    Public Function ItemSave() As Boolean
        Dim dr As DataRow
        ' Every row that is not deleted is put into the Added state, edited or not, so TableSave
        ' gets the full item list. Deleted rows keep their state.
        For Each dr In ItemData.Rows
            If dr.RowState = DataRowState.Deleted Then
            Else
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                dr.EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStockItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound by its fourth argument to the ItemData column of the same
            ' name; the text fields are 25 characters and the quantities and amounts are decimals.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 25, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 25, "UMID")
            .SqlParaAdd("@MinQty", SqlDbType.Decimal, 18, "MinQty")
            .SqlParaAdd("@MaxQty", SqlDbType.Decimal, 18, "MaxQty")
            .SqlParaAdd("@MinAmt", SqlDbType.Decimal, 18, "MinAmt")
            .SqlParaAdd("@MaxAmt", SqlDbType.Decimal, 18, "MaxAmt")
            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' The new row is added straight to ItemData, so it is in the Added state for the next
    ''' ItemSave.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow
        JS_FixNull(dr)
        ItemData.Rows.Add(dr)
        Return dr
    End Function

    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStockItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The result replaces ItemData entirely, so any unsaved item rows are discarded.
            ItemData = .ReturnDataTable
        End With
    End Sub

#End Region

#Region "Grp"

    Public Sub GrpLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStockGrp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTmp", 0)
            GrpData = .ReturnDataTable
        End With
    End Sub

    Public Function GrpSave() As Boolean
        Dim dr As DataRow = ListPosition()
        Dim i As Integer
        ' This uses the same state rules as ItemSave: deleted rows are skipped and unchanged rows
        ' are marked Added before EndEdit.
        For i = 0 To GrpData.Rows.Count - 1
            If GrpData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf GrpData.Rows(i).RowState = DataRowState.Unchanged Then
                GrpData.Rows(i).SetAdded()
            End If
            GrpData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStockGrp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' ItemGrpID is sized at 10 characters, while the other text parameters are 25.
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 10, "ItemGrpID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 25, "UMID")
            .SqlParaAdd("@MinQty", SqlDbType.Decimal, 18, "MinQty")
            .SqlParaAdd("@MaxQty", SqlDbType.Decimal, 18, "MaxQty")
            .SqlParaAdd("@MinAmt", SqlDbType.Decimal, 18, "MinAmt")
            .SqlParaAdd("@MaxAmt", SqlDbType.Decimal, 18, "MaxAmt")
            Return .TableSave(GrpData)
        End With
    End Function

    Public Function GrpNew() As DataRow
        Dim dr As DataRow = GrpData.NewRow
        JS_FixNull(dr)
        GrpData.Rows.Add(dr)
        Return dr
    End Function

    Public Sub GrpExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spSafetyStockGrp_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' The import result replaces GrpData, so any unsaved group rows are lost.
            GrpData = .ReturnDataTable
        End With
    End Sub

#End Region

End Class
