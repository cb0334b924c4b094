' Keeps a list of matrix header rows in ListData, shown through ListBind, and the item rows of the
' current header in ItemData, and moves both to and from the database through stored procedures on
' the shared JS_SVR object. Nearly every method finds its target row through ListPosition, so the
' binding's current position decides what gets edited, saved, deleted or has its items loaded.
' Each command clears and refills JS_SVR's parameters, so calls must run one after another. The
' caller sets SessionID and iSave before saving or printing, because both are sent as they stand.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports System.Windows.Forms
Public Class SM_clsMatrixCom
#Region "Main Declare"
    Public Property SessionID As String
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' ListLoad replaces this table with a new object and rebinds ListBind to it, so any reference
    ''' to the old table stops tracking the list.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As BindingSource
    Public Property ItemData As New DataTable
    Public Sub New()
        ListBind = New BindingSource
    End Sub
#End Region

#Region "Master Table"
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixCom_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim temp = .ReturnDataTable
                If temp IsNot Nothing AndAlso temp.Rows.Count > 0 Then
                    JS_UpdateRow(temp.Rows(0), ListPosition, "MRowID")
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
        Dim lstDr = ListPosition()
        ' Single quotes are doubled so the key stays inside the SQL literal, for example O'K
        ' becomes 'O''K'.
        Dim Wsql = " WHERE (Q.MRowID='" & lstDr!MRowID.ToString.Replace("'", "''") & "')"
        ListQuery(Wsql, True)
    End Sub
    Public Function ListAdd() As DataRow
        ' JS_FixNull runs before the defaults are set. iApp is 1 when Trans.IsApp is true and 3
        ' otherwise.
        Dim dr = ListData.NewRow : JS_FixNull(dr)
        With dr
            !BranchID = JS_BranchID
            !ApplyID = "M01"
            !CalcID = "C01"
            !Date1 = JS_CurrentDate
            !Date2 = JS_CurrentDate
            !iBaseAmt = 1
            !iApp = IIf(Trans.IsApp, 1, 3)
            !CreatorID = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ' MoveLast makes the new row current so ListPosition and the bound controls point at it,
        ' and ListRead then reloads those controls.
        ListBind.MoveLast() : ListRead()
        Return dr
    End Function
    Public Function ListCopy() As DataRow
        ' The copy takes every field of the current row, then clears its keys so it has no MRowID
        ' until ListSave writes back the one the procedure returns.
        Dim drSource = ListPosition(), dr = ListData.NewRow : JS_FixNull(dr)
        JS_CopyRow(drSource, dr)
        With dr
            !MRowID = ""
            !MatrixID = ""
            !BranchID = JS_BranchID
            !iApp = IIf(Trans.IsApp, 1, 3)
            !CreatorID = JS_LoginID
        End With
        ' AcceptChanges marks the new row, and any other pending change in ListData, as unchanged.
        ListData.Rows.Add(dr) : ListData.AcceptChanges()
        ListBind.MoveLast() : ListRead()
        Return dr
    End Function
    Public Function ListDel() As Boolean
        Dim lstDr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixCom_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", lstDr!MRowID)
            ' Only the server row is removed here, and the caller drops the local row. The result
            ' is whatever ExecNonTrans reports.
            Return .ExecNonTrans
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim dt As New DataTable, lstDr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixCom_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", lstDr!MRowID)
            .SqlParaAdd("@MatrixID", lstDr!MatrixID)
            .SqlParaAdd("@BranchID", lstDr!BranchID)
            .SqlParaAdd("@ApplyID", lstDr!ApplyID)
            .SqlParaAdd("@CalcID", lstDr!CalcID)
            .SqlParaAdd("@Date1", lstDr!Date1)
            .SqlParaAdd("@Date2", lstDr!Date2)
            .SqlParaAdd("@Memo1", lstDr!Memo1)
            .SqlParaAdd("@Memo2", lstDr!Memo2)
            .SqlParaAdd("@iBaseAmt", lstDr!iBaseAmt)
            .SqlParaAdd("@iDec", lstDr!iDec)
            .SqlParaAdd("@iApp", lstDr!iApp)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
            ' When the procedure returns a row, its MRowID is written into the local row, which
            ' gives a new row its key, and IsReturn becomes the result. No row or Nothing yields
            ' False.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                lstDr!MRowID = dt.Rows(0)!MRowID
                ListRead()
                Return CBool(dt.Rows(0)!IsReturn)
            End If
            Return False
        End With
    End Function
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    Public Function ListExists() As Boolean
        ' The lookup runs only when iSave is 2. Any other value returns False without querying.
        If iSave <> 2 Then Return False
        Dim lstDr = ListPosition, dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MatrixID FROM SM_tblMatrixCom WHERE (MatrixID=@MatrixID)"
            .SqlParaClear()
            .SqlParaAdd("@MatrixID", lstDr!MatrixID)
            dt = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True
            Return False
        End With
    End Function
    Public Function ListPosition() As DataRow
        ' With no current item, for example an empty list where Position is -1, a detached blank
        ' row is returned so callers can read fields without failing. Writes to it never reach
        ' ListData.
        If ListBind.Position < 0 Then
            Dim dr1 = ListData.NewRow() : JS_FixNull(dr1) : Return dr1
        End If
        Dim dr = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row triggers AcceptChanges, and then the current row is
        ' looked up again.
        If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        End If
        Return dr
    End Function
    Public Sub ListRead()
        ' EndEdit commits the pending edit before ReadValue copies data-source values into every
        ' bound control. ListWrite does the opposite and pushes control values into the data
        ' source.
        ListBind.EndEdit()
        Dim drt As Binding
        For Each drt In ListBind.CurrencyManager.Bindings
            drt.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        Dim drt As Binding
        For Each drt In ListBind.CurrencyManager.Bindings
            drt.WriteValue()
        Next
    End Sub
    '--------------------------------------------------
    ' - Load Report
    '--------------------------------------------------
    Public Sub ListPrint()
        ' The print procedure prepares data for SessionID and JS_OutputName first. If it fails, no
        ' report is shown.
        If Not RunSP() Then Exit Sub
        Dim frm As New JS_ParaFR With {
            .ReportID = Trans.TransID
        }
        FR_MenuFR.ReportShow(frm)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_prtMatrixCom"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function
#End Region

#Region "Item Table"
    Public Sub ItemLoad()
        Dim lstdr = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixComItem_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", lstdr!MRowID)
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub
    Public Function ItemSave() As Boolean
        ' Unchanged rows are marked Added so TableSave sends every row that is not deleted, not
        ' just edited ones. For example, with three loaded rows where one was edited, the two
        ' untouched rows become Added and the edited row stays Modified.
        For k0 = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(k0).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(k0).RowState = DataRowState.Unchanged Then
                ItemData.Rows(k0).SetAdded()
            End If
            ItemData.Rows(k0).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SM_spMatrixComItem_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter after @SessionID is tied to the item column named in its last
            ' argument, so TableSave fills it per row.
            .SqlParaAdd("@ReceiverID", SqlDbType.VarChar, 25, "ReceiverID")
            .SqlParaAdd("@ObjGrpID", SqlDbType.VarChar, 25, "ObjGrpID")
            .SqlParaAdd("@ObjectID", SqlDbType.VarChar, 25, "ObjectID")
            .SqlParaAdd("@ItemGrpID", SqlDbType.VarChar, 25, "ItemGrpID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@SaleValue", SqlDbType.Decimal, 18, "SaleValue")
            .SqlParaAdd("@SaleCom", SqlDbType.Decimal, 18, "SaleCom")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemNew() As DataRow
        ' The blank row is added to ItemData in Added state, so the next ItemSave sends it.
        Dim dr = ItemData.NewRow : JS_FixNull(dr)
        ItemData.Rows.Add(dr)
        Return dr
    End Function
    Public Sub ItemExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' The import result replaces ItemData without reference to the current header, since
            ' only JS_OutputName is sent.
            .SqlText = "SM_spMatrixComItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ItemData = .ReturnDataTable
        End With
    End Sub
#End Region

End Class
