' Maintains item price records, each a header row with item price lines and employee lines, by
' calling stored procedures through the shared JS_SVR object. ListLoad fills ListData and binds it
' to ListBind. The header methods (add, copy, save, delete, print, item and employee loads) all
' act on whichever row ListPosition returns as current. ItemData and EmpData are replaced whole on
' each load, so a load discards any unsaved grid edits. SessionID ties the header save, the item
' and employee saves and the print procedure together on the server side.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms

Public Class HT_clsItemPrice
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property Trans As New JS_clsTrans

    Public Property ListBind As New BindingSource

    Public Property ListData As New DataTable

    Public Property ItemData As New DataTable

    Public Property EmpData As New DataTable

    ''' <summary>
    ''' With IsTemp False the whole list is reloaded and rebound. With IsTemp True only the first
    ''' returned row is used, handed to JS_UpdateRow with the current row and the key column MRowID,
    ''' so the grid keeps its position; an empty or Nothing result leaves the row as it is.
    ''' </summary>
    Private Sub ListQuery(where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPrice_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim dt As New DataTable
                dt = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim rowView As DataRow = ListPosition()
        ' Quotes are doubled before the key goes into the WHERE text, so an MRowID of A'B becomes
        ' 'A''B' and cannot close the literal early.
        Dim where As String = " WHERE (H.MRowID='" & Replace(rowView("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub

    ''' <summary>
    ''' A new header gets an empty MRowID so that ListSave's returned key can fill it in. It takes
    ''' the login branch and period for both period bounds, and iApp is 1 when Trans.IsApp is set,
    ''' else 3.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim rowView As DataRow = ListData.NewRow
        With rowView
            .Item("MRowID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("PeriodID1") = JS_PeriodID
            .Item("PeriodID2") = JS_PeriodID
            .Item("ApplyID") = ""
            .Item("KindID") = "P1"
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("IsBranch") = 0
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(rowView)
        ' The new row is added at the end, so MoveLast selects it and ListRead shows its defaults
        ' in the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return rowView
    End Function

    ''' <summary>
    ''' Only ApplyID, KindID, the two memos and IsBranch are carried over from the current row; key,
    ''' branch, periods, iApp and creator are reset as in ListAdd.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim oldView As DataRow = ListPosition()
        Dim rowView As DataRow = ListData.NewRow
        With rowView
            .Item("MRowID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("PeriodID1") = JS_PeriodID
            .Item("PeriodID2") = JS_PeriodID
            .Item("ApplyID") = oldView("ApplyID")
            .Item("KindID") = oldView("KindID")
            .Item("Memo1") = oldView("Memo1")
            .Item("Memo2") = oldView("Memo2")
            .Item("IsBranch") = oldView("IsBranch")
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(rowView)
        ListBind.MoveLast()
        ListRead()
        Return rowView
    End Function

    Public Function ListDel() As Boolean
        Dim rowView As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPrice_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowView("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' The current row's fields go to the save procedure, with the creator always set to the login.
    ''' The first returned row supplies the key, written back so a new row gets its server MRowID,
    ''' and IsReturn is the success flag; no returned rows means False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim rowView As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPrice_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowView("MRowID"))
            .SqlParaAdd("@BranchID", rowView("BranchID"))
            .SqlParaAdd("@PeriodID1", rowView("PeriodID1"))
            .SqlParaAdd("@PeriodID2", rowView("PeriodID2"))
            .SqlParaAdd("@ApplyID", rowView("ApplyID"))
            .SqlParaAdd("@KindID", rowView("KindID"))
            .SqlParaAdd("@Memo1", rowView("Memo1"))
            .SqlParaAdd("@Memo2", rowView("Memo2"))
            .SqlParaAdd("@IsBranch", rowView("IsBranch"))
            .SqlParaAdd("@iApp", rowView("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count > 0 Then
            rowView("MRowID") = dt.Rows(0)("MRowID")
            Return CBool(dt.Rows(0)("IsReturn"))
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' With an empty binding this returns a detached new row, so callers that read MRowID get the
    ''' column's default, not a live record. If the current row is deleted or detached,
    ''' AcceptChanges commits pending deletions and the lookup is repeated on whatever row the
    ''' binding then points to.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then Return ListData.NewRow
        Dim rowView As DataRow = CType(ListBind.Current, DataRowView).Row
        If (rowView.RowState = DataRowState.Deleted OrElse rowView.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            rowView = ListPosition()
        End If
        Return rowView
    End Function

    ''' <summary>
    ''' EndEdit commits the pending edit first, then every binding reloads its control from the data
    ''' source; ListWrite below pushes control values the other way.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each item As Binding In ListBind.CurrencyManager.Bindings
            item.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each item As Binding In ListBind.CurrencyManager.Bindings
            item.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The report is shown only if the print procedure runs, since it prepares data for this
        ' SessionID and output name; MenuID doubles as the report id.
        If Not RunSP() Then Return
        Dim para As New JS_ParaFR
        para.ReportID = MenuID
        FR.FR_MenuFR.ReportShow(para)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_prtItemPrice"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function

#Region "ItemData"
    ''' <summary>
    ''' Replaces ItemData with the lines of the current header, chosen by its MRowID.
    ''' </summary>
    Public Sub ItemLoad()
        Dim rowListView As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPriceItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowListView("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    Public Function ItemSave() As Boolean
        ' Every row that is not deleted and is Unchanged is flagged Added, so its row state marks
        ' it for saving along with edited rows. Deleted rows are skipped because their values can
        ' no longer be read.
        For i As Int32 = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then
                ItemData.Rows(i).SetAdded()
            End If

            ItemData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPriceItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each typed parameter names the ItemData column of the same name, the columns given
            ' defaults in ItemNew.
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@SeriesID", SqlDbType.VarChar, 20, "SeriesID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@Price1", SqlDbType.Decimal, 18, "Price1")
            .SqlParaAdd("@Price2", SqlDbType.Decimal, 18, "Price2")
            .SqlParaAdd("@Price3", SqlDbType.Decimal, 18, "Price3")
            .SqlParaAdd("@IsNoTime", SqlDbType.Bit, 2, "IsNoTime")
            .SqlParaAdd("@IsNorm", SqlDbType.Bit, 2, "IsNorm")
            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Defaults every line field to an empty string or zero, except IsNorm, which starts at 1. The
    ''' row is added to ItemData before it is returned.
    ''' </summary>
    Public Function ItemNew() As DataRow
        Dim rowView As DataRow = ItemData.NewRow
        With rowView
            .Item("MachineID") = ""
            .Item("SeriesID") = ""
            .Item("ItemID") = ""
            .Item("StepID") = ""
            .Item("UMID") = ""
            .Item("UMID1") = ""
            .Item("UMID2") = ""
            .Item("UMID3") = ""
            .Item("iItem") = 0
            .Item("QtyUM") = 0
            .Item("Price1") = 0
            .Item("Price2") = 0
            .Item("Price3") = 0
            .Item("IsNoTime") = 0
            .Item("IsNorm") = 1
            .Item("CheckText") = ""
        End With
        ItemData.Rows.Add(rowView)
        Return rowView
    End Function

    ''' <summary>
    ''' Loads lines from the import procedure for JS_OutputName in place of the current ItemData,
    ''' then passes the table through JS_FixNull.
    ''' </summary>
    Public Sub Item_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPriceItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
        End With
        JS_FixNull(ItemData)
    End Sub
#End Region

#Region "EmpData"
    Public Sub EmpLoad()
        Dim rowListView As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPriceEmp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowListView("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            EmpData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Same save pattern as ItemSave, with one column, EmpRowID, bound as the only row parameter.
    ''' </summary>
    Public Function EmpSave() As Boolean
        For i As Int32 = 0 To EmpData.Rows.Count - 1
            If EmpData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            If EmpData.Rows(i).RowState = DataRowState.Unchanged Then
                EmpData.Rows(i).SetAdded()
            End If

            EmpData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemPriceEmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")

            Return .TableSave(EmpData)
        End With
    End Function

    Public Function EmpNew() As DataRow
        Dim rowView As DataRow = EmpData.NewRow
        With rowView
            .Item("EmpRowID") = ""
        End With
        EmpData.Rows.Add(rowView)
        Return rowView
    End Function
#End Region
End Class
