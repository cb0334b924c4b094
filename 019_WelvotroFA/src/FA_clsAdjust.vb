' Keeps a list of adjustment document headers and a table of asset detail lines, and moves both
' between data-bound controls and stored procedures through the shared JS_Common.JS_SVR command
' object. ListLoad fills and binds ListData. ListPosition then resolves the current header row
' that nearly every other method reads, so the list must be loaded before those calls. ListAdd and
' ListCopy append rows with a blank MRowID, and ListSave writes back the key the server returns.
' DetailLoad, DetailDep and Detail_Excel each replace DetailData wholesale, and DetailSave numbers
' and batch-saves its rows. Each call resets the command type, text and parameters, because the
' command object is shared.
Imports Welvotro.Libs
Imports Welvotro.FR
Imports System.Windows.Forms

Public Class FA_clsAdjust
    ''' <summary>
    ''' Sent to the header save, the detail save, the print preparation and the report, so these
    ''' steps all work on the same session.
    ''' </summary>
    Public Property SessionID As String
    ''' <summary>
    ''' Passed to the save procedure; ListExists only checks for a duplicate document when this is
    ''' 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    ''' <summary>
    ''' PeriodID, BranchID, IsBranch and iData are read only by DetailDep.
    ''' </summary>
    Public Property PeriodID As String
    Public Property BranchID As String
    Public Property iData As Byte
    Public Property IsBranch As Boolean
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property DetailData As New DataTable

    Public Sub New()
        IsBranch = False
    End Sub
#Region "Main"
    ''' <summary>
    ''' With IsTemp false, the result replaces ListData and is rebound, which resets the list. With
    ''' IsTemp true, only the first returned row is merged into the current row, matched on MRowID,
    ''' and the rest of the list keeps its position. An empty or Nothing result leaves the row
    ''' unchanged.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAdjust_Find"
            ' Without clearing, parameters from the previous call on the shared object would still
            ' be attached.
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp = True Then
                dt = .ReturnDataTable
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        JS_Data.JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                    End If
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
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled so that a key like A'1 becomes A''1 inside the filter text
        ' passed as @Where.
        Dim _Where As String = " WHERE (G.MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub
    ''' <summary>
    ''' A blank MRowID marks a row the server has not stored yet. MoveLast makes the new row
    ''' current, and ListRead refreshes the bound controls from it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow
        With dr
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = Trans.iData
            ' iApp is 1 when the transaction's IsApp is set, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function
    ''' <summary>
    ''' The source row is captured before the new row is added, because MoveLast changes the current
    ''' position. The copy keeps the memos, ObjectID and iData, but takes a fresh key, number, date,
    ''' branch and creator, and clears Inherited and iClosed.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim drt As DataRow = ListPosition()
        Dim dr As DataRow = ListData.NewRow
        With dr
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = drt("Memo1")
            .Item("Memo2") = drt("Memo2")
            .Item("ObjectID") = drt("ObjectID")
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("iData") = drt("iData")
            .Item("iApp") = IIf(Trans.IsApp = True, 1, 3)
            .Item("Inherited") = 0
            .Item("iClosed") = 0
            .Item("SysID") = ""
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ListBind.MoveLast()
        ListRead()

        Return dr
    End Function
    ''' <summary>
    ''' Deletes only on the server, by MRowID, and returns the ExecNonQuery result; the row stays in
    ''' ListData until the list is reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAdjust_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            Return .ExecNonQuery
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAdjust_Save"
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
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            dr("MRowID") = dt.Rows(0).Item("MRowID")
            ListRead()
            Return dt.Rows(0).Item("IsReturn")
        Else
            Return False
        End If
    End Function
    Public Function ListExists() As Boolean
        If iSave <> 2 Then
            Return False
        End If

        Dim dr As DataRow = ListPosition()
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            ' Looks for any row in GA_tblEntry with the same DocumentID; the value is passed as a
            ' parameter.
            .SqlText = "SELECT DocumentID FROM GA_tblEntry WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", dr("DocumentID"))
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' With no current position, a new detached row is returned, so callers can still read columns.
    ''' If the current row is deleted or detached, AcceptChanges drops it and the method calls
    ''' itself to fetch whatever row is now current. That also commits every other pending change in
    ''' ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then
            Return ListData.NewRow
        Else
            Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                dr = ListPosition()
            End If
            Return dr
        End If
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit first; then every binding reloads its control from the data
    ''' source. ListWrite below does the reverse, pushing control values into the source.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' ListBind is created with the class, so this only matters if the property has been set to
        ' Nothing.
        If ListBind Is Nothing = True Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function
    Public Sub ListPrint()
        ' The report is shown only if the preparation procedure for this session succeeds.
        If RunSP() = False Then
            Exit Sub
        End If

        Dim dr As DataRow = ListPosition()
        Dim args As New JS_ParaFR
        With args
            .MenuID = Trans.TransID
            .ReportID = "GJ1"
            .IsFooterPrt = JS_Common.SetupAP.IsFooterPrt
            .MRowID = dr("MRowID")
            .EntryID = dr("DocumentID")
            .SessionID = SessionID
        End With
        MenuFR.ReportShow(args)
    End Sub
    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_prtEntry1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OffsetID", "")
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
#End Region
#Region "TabPageDetail"
    Public Sub DetailLoad()
        Dim dr As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAdjustDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' Replaces the detail lines with the result of the depreciation procedure for the set period
    ''' and branch, then runs the table through JS_FixNull.
    ''' </summary>
    Public Sub DetailDep()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spDepreciation_Calc"
            .SqlParaClear()
            .SqlParaAdd("@PeriodID", PeriodID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@IsBranch", IsBranch)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@MenuID", "FP")
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
    ''' <summary>
    ''' Every non-deleted row that is Unchanged is marked Added, so TableSave passes even loaded
    ''' rows to the save procedure. iRow is then renumbered from the row index; for example, two
    ''' loaded rows with iRow 5 and 6 become Added with iRow 1 and 2.
    ''' </summary>
    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).Item("iRow") = i + 1
            DetailData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAdjustDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names a column in DetailData with a type and size, so TableSave can
            ' fill it row by row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@CardID", SqlDbType.VarChar, 15, "CardID")
            .SqlParaAdd("@InvQty", SqlDbType.Decimal, 18, "InvQty")
            .SqlParaAdd("@FaAmt", SqlDbType.Decimal, 18, "FaAmt")
            .SqlParaAdd("@DepAmt", SqlDbType.Decimal, 18, "DepAmt")
            .SqlParaAdd("@DepCost", SqlDbType.Decimal, 18, "DepCost")
            .SqlParaAdd("@FaLife", SqlDbType.Int, 18, "FaLife")
            .SqlParaAdd("@DepLife", SqlDbType.Int, 18, "DepLife")
            .SqlParaAdd("@OffFaAcctID", SqlDbType.VarChar, 20, "OffFaAcctID")
            .SqlParaAdd("@OffDepAcctID", SqlDbType.VarChar, 20, "OffDepAcctID")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function
    Public Function DetailNew() As DataRow
        Dim dr As DataRow = DetailData.NewRow
        With dr
            .Item("RowID") = ""
            .Item("MRowID") = ""
            .Item("CardID") = ""
            .Item("AssetID") = ""
            .Item("AssetName") = ""
            .Item("InvQty") = 0
            .Item("FaAmt") = 0
            .Item("DepAmt") = 0
            .Item("DepCost") = 0
            .Item("FaLife") = 0
            .Item("DepLife") = 0
            .Item("OffFaAcctID") = ""
            .Item("OffDepAcctID") = ""
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("Remark1") = ""
            .Item("Remark2") = ""

            ' Numbered after the rows already in the table, deleted ones included; DetailSave
            ' renumbers them anyway.
            .Item("iRow") = DetailData.Rows.Count + 1
            .Item("IsProj1") = 0
            .Item("IsJob1") = 0
            .Item("IsCost1") = 0
            .Item("IsProj2") = 0
            .Item("IsJob2") = 0
            .Item("IsCost2") = 0
        End With
        DetailData.Rows.Add(dr)

        Return dr
    End Function
    ''' <summary>
    ''' Replaces the detail lines with the rows the import procedure returns for the current output
    ''' name, then runs them through JS_FixNull.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FA_spAdjustDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            DetailData = .ReturnDataTable
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub
#End Region
End Class
