' Holds a list of request headers and the detail lines of the current header in DataTables, binds
' them for form controls through BindingSources, and moves them to and from the database through
' stored procedures run on the shared JS_Common.JS_SVR command object. Nearly every operation
' reads the row ListPosition returns, so the form must move ListBind to the right record before
' calling ListSave, ListDel, ListEdit, DetailLoad, HasErrors and the rest. Each call clears and
' refills the shared command's type, text and parameters before running it, so calls must not
' interleave. Trans must be set before querying, adding or printing, since those read
' Trans.TransID. Detail lines travel under SessionID, which ListSave and printing also send with
' the header.
Imports Welvotro.Libs
Imports System.Windows.Forms

Public Class CB_clsRequire
    ''' <summary>
    ''' Sent to the save, print and detail procedures, and used in place of MRowID when detail lines
    ''' are loaded as temporary.
    ''' </summary>
    Public Property SessionID As String
    Public Property IsLoading As Boolean = False
    ''' <summary>
    ''' Passed unchanged to CB_spRequire_Save; ListExists only runs its duplicate check when this is
    ''' 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    'LIST
    Public Property ListData As New DataTable
    ''' <summary>
    ''' DetailLoad replaces this table object too, so grids must be re-pointed at DetailData after
    ''' each load.
    ''' </summary>
    Public Property DetailData As New DataTable

    Public Property ListBind As New BindingSource
    Public Property DetailBind As New BindingSource
    ''' <summary>
    ''' Runs CB_spRequire_Find with the login, transaction and a WHERE clause the caller builds.
    ''' With IsTemp the first returned row is copied over the current row by JS_UpdateRow on MRowID,
    ''' refreshing one record without rebinding; otherwise the whole result replaces ListData and
    ''' ListBind is rebound to it.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequire_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim tmpTable As New DataTable
                tmpTable = .ReturnDataTable()
                ' An empty or null result leaves the current row as it was.
                If tmpTable IsNot Nothing Then
                    If tmpTable.Rows.Count > 0 Then
                        ' keep record at position
                        JS_Data.JS_UpdateRow(tmpTable.Rows(0), ListPosition, "MRowID")
                    End If
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub

    Public Sub ListEdit()
        Dim r = ListPosition()
        ' Single quotes in the key are doubled so the value stays inside the SQL literal, e.g.
        ' ab'c becomes 'ab''c'.
        Dim _Where As String = " WHERE (R.MRowID='" & Replace(r("MRowID").ToString(), "'", "''") & "')"
        ListQuery(_Where, True)
    End Sub

    ''' <summary>
    ''' Returns the first row CB_spRequire_Get yields for the PRID, or Nothing when it yields none;
    ''' ListData is not touched.
    ''' </summary>
    Public Function ListGet(_PRID As String) As DataRow
        Dim tmpTable As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequire_Get"
            .SqlParaClear()
            .SqlParaAdd("@PRID", _PRID)
            tmpTable = .ReturnDataTable
        End With

        If tmpTable.Rows.Count > 0 Then
            Return tmpTable.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds a new header with defaults; MRowID stays empty until ListSave writes back the key the
    ''' procedure returns.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim r As DataRow = ListData.NewRow
        With r
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("RequireDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("ObjectID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("OrglID") = "VND"
            .Item("OrglRate") = 1
            .Item("PRTypeID") = ""
            .Item("ProjID") = ""
            .Item("OrglAmt") = 0
            .Item("BaseAmt") = 0
            .Item("Payer") = ""
            .Item("DocAttach") = ""
            ' iApp is 1 when the transaction has IsApp set, otherwise 3.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("iColor") = 0
            .Item("Inherited") = 0
            .Item("ProcPer") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
            'Add to Table
        End With
        ' After adding, MoveLast makes the new row current so ListPosition and the bound controls
        ' see it, and ListRead shows its defaults.
        ListData.Rows.Add(r)
        ListBind.MoveLast()

        ListRead()
        Return r
    End Function

    ''' <summary>
    ''' Copies content fields of the current header into a new row, but gives it fresh dates, the
    ''' current branch and creator, empty IDs and reset status fields.
    ''' </summary>
    Public Function ListCopy() As DataRow
        ' The source row must be taken before the Add and MoveLast, which change the current row.
        Dim r1 As DataRow = ListPosition()
        Dim r As DataRow = ListData.NewRow
        With r
            .Item("MRowID") = ""
            .Item("DocumentID") = ""
            .Item("DocumentDate") = JS_Common.JS_CurrentDate
            .Item("RequireDate") = JS_Common.JS_CurrentDate
            .Item("Memo1") = r1("Memo1")
            .Item("Memo2") = r1("Memo2")
            .Item("ObjectID") = r1("ObjectID")
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("TransID") = Trans.TransID
            .Item("PRTypeID") = r1("PRTypeID")
            .Item("ProjID") = r1("ProjID")

            .Item("OrglID") = r1("OrglID")
            .Item("OrglRate") = r1("OrglRate")
            .Item("OrglAmt") = r1("OrglAmt")
            .Item("BaseAmt") = r1("BaseAmt")
            .Item("Payer") = r1("Payer")
            .Item("DocAttach") = r1("DocAttach")

            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("Inherited") = 0
            .Item("ProcPer") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
            'Add to Table
        End With
        ListData.Rows.Add(r)
        ListBind.MoveLast()

        ListRead()
        Return r

    End Function

    ''' <summary>
    ''' Deletes on the server only; the row stays in ListData, so the caller must remove it or
    ''' reload. Returns what ExecNonQuery reports, as Boolean.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim r As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequire_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r("MRowID"))
            Return .ExecNonQuery
        End With

    End Function

    ''' <summary>
    ''' Sends every header field of the current row plus iSave and SessionID; CreatorID is the
    ''' current login, not the row's value.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim r As DataRow = ListPosition()
        Dim tmpTable As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequire_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@DocumentID", r("DocumentID"))
            .SqlParaAdd("@DocumentDate", r("DocumentDate"))
            .SqlParaAdd("@RequireDate", r("RequireDate"))
            .SqlParaAdd("@Memo1", r("Memo1"))
            .SqlParaAdd("@Memo2", r("Memo2"))
            .SqlParaAdd("@ObjectID", r("ObjectID"))
            .SqlParaAdd("@BranchID", r("BranchID"))
            .SqlParaAdd("@TransID", r("TransID"))
            .SqlParaAdd("@OrglID", r("OrglID"))
            .SqlParaAdd("@OrglRate", r("OrglRate"))
            .SqlParaAdd("@PRTypeID", r("PRTypeID"))
            .SqlParaAdd("@ProjID", r("ProjID"))
            .SqlParaAdd("@Payer", r("Payer"))
            .SqlParaAdd("@OrglAmt", r("OrglAmt"))
            .SqlParaAdd("@BaseAmt", r("BaseAmt"))
            .SqlParaAdd("@DocAttach", r("DocAttach"))
            .SqlParaAdd("@iApp", r("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            tmpTable = .ReturnDataTable
        End With

        ' The MRowID the server returns is written back so a newly added row gets its key, then
        ' the controls are refreshed and IsReturn becomes the result; with no returned row the
        ' save counts as failed.
        If tmpTable.Rows.Count > 0 Then
            r("MRowID") = tmpTable.Rows(0)("MRowID")
            ListRead()
            Return tmpTable.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only when iSave is 2: True if any CB_tblRequire row already has the current DocumentID,
    ''' passed as a parameter.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim r As DataRow = ListPosition()
        Dim tmpTable As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT DocumentID FROM CB_tblRequire WHERE (DocumentID=@DocumentID)"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", r("DocumentID"))
            tmpTable = .ReturnDataTable
        End With

        If tmpTable.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the current MRowID and the given bank row id to CB_spRequire_Bank and returns
    ''' ExecNonQuery's result as Boolean.
    ''' </summary>
    Public Function BankSave(_BankRowID As String) As Boolean
        Dim r As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequire_Bank"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r("MRowID"))
            .SqlParaAdd("@BankRowID", _BankRowID)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' Writes one field of the current row, then re-reads the bound controls so the form shows it;
    ''' an unknown field name throws from the DataRow indexer.
    ''' </summary>
    Public Sub ListSet(_FieldName As String, _Value As Object)
        Dim r As DataRow = ListPosition()
        r(_FieldName) = _Value
        ListRead()
    End Sub

    ''' <summary>
    ''' With no current item (Position -1, e.g. an empty list) a detached new row is returned, so
    ''' reads give defaults and writes reach no table.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Position < 0 Then Return ListData.NewRow
        Dim r As DataRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row is removed by AcceptChanges, then the lookup repeats
        ' on whatever row the binding lands on, e.g. a neighbour of the removed one.
        If (r.RowState = DataRowState.Deleted Or r.RowState = DataRowState.Detached) Then
            ListData.AcceptChanges()
            r = ListPosition()
        End If
        Return r
    End Function

    ''' <summary>
    ''' EndEdit commits any pending edit first, then every control bound through the currency
    ''' manager reloads from the data; ListWrite is the reverse, pushing control values into the
    ''' row.
    ''' </summary>
    Public Sub ListRead()
        Dim item As Binding
        ListBind.EndEdit()
        For Each item In ListBind.CurrencyManager.Bindings
            item.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        Dim item As Binding
        ListBind.EndEdit()
        For Each item In ListBind.CurrencyManager.Bindings
            item.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function

    Public Sub ListPrint()
        ' The print procedure must succeed before the report opens; it prepares data under
        ' SessionID and JS_OutputName.
        If Not PrintSP() Then Return
        Dim ListRow As DataRow = ListPosition()

        ' The report is opened with the transaction id as menu and report id, keyed by the current
        ' MRowID, DocumentID and SessionID.
        Dim _Para As New JS_ParaFR
        With _Para
            .MenuID = Trans.TransID
            .ReportID = Trans.TransID
            .MRowID = ListRow("MRowID")
            .EntryID = ListRow("DocumentID")
            .SessionID = SessionID

        End With
        Welvotro.FR.MenuFR.ReportShow(_Para)
    End Sub

    Private Function PrintSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_prtRequire"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    'DETAIL
    Public Sub DetailLoad(_IsTemp As Boolean)
        ' In temporary mode the lines stored under SessionID are loaded, otherwise those of the
        ' current header's MRowID; the flag is passed to the procedure as well.
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequireDetail_Load"
            .SqlParaClear()
            If _IsTemp Then
                .SqlParaAdd("@MRowID", SessionID)
            Else
                .SqlParaAdd("@MRowID", ListPosition()("MRowID"))
            End If
            .SqlParaAdd("@IsTemp", _IsTemp)
            'Point to other table
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Rows from CB_spRequireDetail_Debt are merged in with local changes preserved and unknown
    ''' columns ignored; Merge matches on a primary key if one is defined, otherwise appends, and
    ''' JS_FixNull then runs on the table.
    ''' </summary>
    Public Sub RefLoad()
        Dim r As DataRow = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequireDetail_Debt"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", r("TransID"))
            Dim tmpTable As DataTable = .ReturnDataTable
            DetailData.Merge(tmpTable, True, MissingSchemaAction.Ignore)
            JS_Data.JS_FixNull(DetailData)
        End With
    End Sub


    Public Function DetailSave() As Boolean
        Dim I As Integer
        For I = 0 To DetailData.Rows.Count - 1
            ' Deleted rows are skipped because reading or writing their fields throws.
            If DetailData.Rows(I).RowState = DataRowState.Deleted Then
                Continue For
            End If
            ' Unchanged rows are marked Added so TableSave sends every line, not only edited ones;
            ' e.g. three loaded lines with one edited are all sent.
            If DetailData.Rows(I).RowState = DataRowState.Unchanged Then
                DetailData.Rows(I).SetAdded()
            End If
            ' iRow follows table order, and deleted rows still use an index: with row 0 deleted,
            ' rows 1 and 2 get iRow 2 and 3.
            DetailData.Rows(I)("iRow") = I + 1
            DetailData.Rows(I).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequireDetail_Save1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter after SessionID names a DetailData column as its source, with the
            ' given type and size.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@AccountID", SqlDbType.VarChar, 20, "AccountID")
            .SqlParaAdd("@DebtObjID", SqlDbType.VarChar, 20, "DebtObjID")
            .SqlParaAdd("@DebtID", SqlDbType.VarChar, 15, "DebtID")
            .SqlParaAdd("@OrglID", SqlDbType.VarChar, 3, "OrglID")
            .SqlParaAdd("@OrglRate", SqlDbType.Decimal, 18, "OrglRate")
            .SqlParaAdd("@OrglAmt1", SqlDbType.Decimal, 18, "OrglAmt1")
            .SqlParaAdd("@BaseAmt1", SqlDbType.Decimal, 18, "BaseAmt1")
            .SqlParaAdd("@VatID", SqlDbType.VarChar, 5, "VatID")
            .SqlParaAdd("@OrglAmt2", SqlDbType.Decimal, 18, "OrglAmt2")
            .SqlParaAdd("@BaseAmt2", SqlDbType.Decimal, 18, "BaseAmt2")
            .SqlParaAdd("@OrglAmt", SqlDbType.Decimal, 18, "OrglAmt")
            .SqlParaAdd("@BaseAmt", SqlDbType.Decimal, 18, "BaseAmt")
            .SqlParaAdd("@ProjID", SqlDbType.VarChar, 20, "ProjID")
            .SqlParaAdd("@JobID", SqlDbType.VarChar, 20, "JobID")
            .SqlParaAdd("@CostID", SqlDbType.VarChar, 20, "CostID")
            .SqlParaAdd("@InvName", SqlDbType.NVarChar, 250, "InvName")
            .SqlParaAdd("@InvAddr", SqlDbType.NVarChar, 250, "InvAddr")
            .SqlParaAdd("@InvCode", SqlDbType.NVarChar, 20, "InvCode")
            .SqlParaAdd("@InvSeri", SqlDbType.NVarChar, 20, "InvSeri")
            .SqlParaAdd("@InvNo", SqlDbType.NVarChar, 20, "InvNo")
            .SqlParaAdd("@InvDate", SqlDbType.DateTime, 10, "InvDate")
            .SqlParaAdd("@InvRemark", SqlDbType.NVarChar, 250, "InvRemark")
            .SqlParaAdd("@InvMode", SqlDbType.NVarChar, 20, "InvMode")
            .SqlParaAdd("@IsImpInv", SqlDbType.Bit, 2, "IsImpInv")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' New line with defaults; iRow counts deleted rows too (three rows, one deleted, gives 4), and
    ''' DetailSave renumbers before saving.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim r As DataRow = DetailData.NewRow
        With r
            .Item("RowID") = ""
            .Item("AccountID") = ""
            .Item("DebtObjID") = ""
            .Item("DebtObjName") = ""
            .Item("DebtID") = ""
            .Item("RefID") = ""
            .Item("OrglID") = "VND"
            .Item("OrglRate") = 1
            .Item("OrglAmt1") = 0
            .Item("BaseAmt1") = 0
            .Item("VatID") = ""
            .Item("OrglAmt2") = 0
            .Item("BaseAmt2") = 0
            .Item("OrglAmt") = 0
            .Item("BaseAmt") = 0
            .Item("ProjID") = ""
            .Item("JobID") = ""
            .Item("CostID") = ""
            .Item("InvName") = ""
            .Item("InvAddr") = ""
            .Item("InvCode") = ""
            .Item("InvSeri") = ""
            .Item("InvNo") = ""
            .Item("InvDate") = JS_Common.JS_CurrentDate
            .Item("InvRemark") = ""
            .Item("InvMode") = ""
            .Item("IsImpInv") = 0
            .Item("Remark1") = ""
            .Item("Remark2") = ""
            .Item("iRow") = DetailData.Rows.Count + 1
            .Item("iLocked") = 0
        End With
        DetailData.Rows.Add(r)
        Return r
    End Function

    ''' <summary>
    ''' Merges lines the import procedure returns for JS_OutputName into DetailData, keeping local
    ''' changes, then JS_FixNull runs.
    ''' </summary>
    Public Sub DetailExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CB_spRequireDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Dim tmpTable As DataTable = .ReturnDataTable()
            DetailData.Merge(tmpTable, True, MissingSchemaAction.Ignore)
        End With
        JS_Data.JS_FixNull(DetailData)
    End Sub

    Public Function HasErrors() As Boolean
        Dim r As DataRow = ListPosition()
        ' Fetches validation errors for the session, transaction, branch and date of the current
        ' header.
        Dim tmpTable As DataTable = Welvotro.AP.Func.AP_DataErr(SessionID, Trans.TransID, r("BranchID"), r("DocumentDate"))
        ' With no errors returned it reports False at once, without looking at errors already set
        ' on DetailData.
        If tmpTable.Rows.Count <= 0 Then Return False
        Dim iRow As Integer = -1
        For Each row As DataRow In tmpTable.Rows
            ' Each error is matched to a detail line by RowID; errors with no matching line are
            ' skipped.
            iRow = JS_Data.JS_FindInTable(DetailData, "RowID", row("RowID"))
            If iRow < 0 Then Continue For
            ' The message goes on the named cell, and a row-level message marks the line as having
            ' a cell error.
            DetailData.Rows(iRow).SetColumnError(row("ColID"), row("ErrorText"))
            If DetailData.Rows(iRow).HasErrors Then
                DetailData.Rows(iRow).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
            End If
        Next
        ' Uses DetailData.HasErrors, so errors set on rows earlier and not cleared also count.
        If DetailData.HasErrors Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
