' Manages price range records and their item lines through stored procedures on the shared JS_SVR
' connection. Master rows live in ListData, which is shown through ListBind. Every list method
' works on the row that ListPosition resolves from the binding's current position. Item lines live
' in ItemData and are loaded for that current master row. ListSave and ItemSave both send the
' SessionID property, and RunSP sends it as well, so callers set it before saving or printing.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR
Imports System.Data.SqlClient

Public Class SM_clsPriceRange
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' Replaced whole by ListLoad, which then rebinds ListBind to the new table; ListBind itself is
    ''' created once and kept.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable

#Region "List"
    ''' <summary>
    ''' With isTemp, only the first returned row is used, and it is merged into the current row by
    ''' MRowID instead of reloading the whole list.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRange_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim tb As DataTable = .ReturnDataTable
                If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(tb.Rows(0), ListPosition, "MRowID")
                End If
            Else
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
        ' Doubles any single quote in the key so the value stays inside the quoted literal of the
        ' filter text.
        Dim where As String = " WHERE (Q.MRowID='" & Replace(dr("MRowID") & "", "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' The new row is added, made current by moving to the end, and pushed into the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(dr)
        With dr
            .Item("BranchID") = JS_BranchID
            .Item("OrglID") = "VND"
            .Item("Date1") = JS_CurrentDate
            .Item("Date2") = JS_CurrentDate
            ' iApp starts at 1 when the transaction is flagged IsApp, and at 3 otherwise.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    ''' <summary>
    ''' Copies every column from the current row, then blanks MRowID and RangeID so the copy does
    ''' not carry the source's keys.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim ro As DataRow = ListPosition()
        Dim dr As DataRow = ListData.NewRow
        JS_Data.JS_FixNull(ro)
        JS_Data.JS_CopyRow(ro, dr)
        With dr
            .Item("MRowID") = ""
            .Item("RangeID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function

    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRange_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends the current row's fields, and if the procedure returns a row, stores its MRowID back
    ''' into the local row and refreshes the controls. It returns that row's IsReturn value, and
    ''' False when nothing comes back.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tb As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRange_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@RangeID", dr("RangeID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@OrglID", dr("OrglID"))
            .SqlParaAdd("@Date1", dr("Date1"))
            .SqlParaAdd("@Date2", dr("Date2"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@IsBranch", dr("IsBranch"))
            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            tb = .ReturnDataTable()
        End With
        If tb IsNot Nothing AndAlso tb.Rows.Count > 0 Then
            dr("MRowID") = tb.Rows(0).Item("MRowID")
            ListRead()
            Return tb.Rows(0)("IsReturn")
        End If
        Return False
    End Function

    ''' <summary>
    ''' With no current position, it returns a new row that is never added to ListData. If the
    ''' current row is deleted or detached, it commits pending changes and asks again for the
    ''' current row.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim dr As DataRow
        If ListBind.Position < 0 Then
            dr = ListData.NewRow
            JS_Data.JS_FixNull(dr)
        Else
            dr = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
        End If
        Return dr
    End Function
    ''' <summary>
    ''' Ends the pending edit, then reloads each bound control from the data source.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Ends the pending edit, then pushes each bound control's value into the data source.
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' The report opens only if the print procedure succeeds; the transaction ID is used as its
    ''' report ID.
    ''' </summary>
    Public Sub ListPrint()
        If Not RunSP() Then Return
        Dim frmPara As New JS_ParaFR With {
            .ReportID = Trans.TransID
        }
        FR_MenuFR.ReportShow(frmPara)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtPriceRange"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
#Region "Item"
    ''' <summary>
    ''' Loads the item lines that belong to the current master row, passing IsTemp as 0.
    ''' </summary>
    Public Sub ItemLoad()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRangeItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' Marks every unchanged row as Added and skips deleted ones, so TableSave sends all
        ' remaining lines and not only the edited ones.
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRangeItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound by name to the ItemData column of the same name, with the
            ' given type and size.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@UnitMin", SqlDbType.Decimal, 18, "UnitMin")
            .SqlParaAdd("@UnitMax", SqlDbType.Decimal, 18, "UnitMax")
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' The row gets its nulls filled before it is added, so each column starts with a value.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim dr As DataRow = ItemData.NewRow
        JS_Data.JS_FixNull(dr)
        ItemData.Rows.Add(dr)
        Return dr
    End Function
    ''' <summary>
    ''' Replaces ItemData wholesale with the rows the import procedure returns for the current
    ''' output name.
    ''' </summary>
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spPriceRangeItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable()
        End With
    End Sub
#End Region
End Class
