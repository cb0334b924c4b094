' Holds the data behind a quality-check entry form: a list of check headers bound through
' ListBind, plus ItemData and DetailData for the current header, all read and written through
' stored procedures on JS_SVR. Every header operation finds its row through ListPosition. ListRead
' and ListWrite move values between that row and the bound controls around server calls. ListSave,
' ItemSave, DetailSave, ItemGet and the print procedure all send SessionID. DetailGet rebuilds the
' detail rows from items with a nonzero error quantity, and IsAlone and IsBalance cross-check the
' two tables.
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.CL
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.FR
Imports System.Windows.Forms
Imports Welvotro.Libs.JS_Common


Public Class QC_clsCheck
    ''' <summary>
    ''' ItemSave and DetailSave send this with every row and no MRowID, so it is the only value
    ''' those saves share with the header save.
    ''' </summary>
    Public Property SessionID As String

    ''' <summary>
    ''' Passed unchanged to QC_spCheck_Save; ListExists runs its CheckID lookup only when this is 2
    ''' and reports False for any other value.
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' ListLoad replaces this table and repoints ListBind at it; the initial empty table has no
    ''' columns, so ListAdd and ListCopy need ListLoad to have run first.
    ''' </summary>
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
    ''' <summary>
    ''' ItemLoad, ItemGet without append, DetailLoad and DetailExcel assign new tables to these
    ''' properties, so anything still holding the previous instance keeps the old rows.
    ''' </summary>
    Public Property DetailData As DataTable = New DataTable
    Public Property ItemData As DataTable = New DataTable
    'BaseBody#10-----------------------------------------------------------
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        ' With IsTemp False the result becomes the whole list and is rebound. With IsTemp True
        ' only the first returned row is handed to JS_UpdateRow, together with the current row and
        ' the MRowID key column, and an empty result changes nothing.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheck_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                Dim tmp As New DataTable
                tmp = .ReturnDataTable
                If tmp IsNot Nothing AndAlso tmp.Rows.Count > 0 Then
                    JS_UpdateRow(tmp.Rows(0), ListPosition, "MRowID")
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
        Dim rowEdit As DataRow = ListPosition()
        ' Single quotes in MRowID are doubled inside the quoted literal, so an ID A'1 becomes
        ' 'A''1'; IsTemp True then refreshes only the current row.
        Dim _where As String = " WHERE (Q.MRowID='" & Replace(rowEdit("MRowID").ToString, "'", "''") & "')"
        ListQuery(_where, True)
    End Sub

    ''' <summary>
    ''' MRowID stays empty until ListSave writes back the value the save procedure returns. iApp is
    ''' 1 when Trans.IsApp is set and 3 otherwise. MoveLast selects the new row so later
    ''' ListPosition calls return it, and ListRead pushes its values to the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim tmp As DataRow = ListData.NewRow
        With tmp
            .Item("MRowID") = ""
            .Item("CheckID") = ""
            .Item("CheckDate") = JS_CurrentDate
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("TransRS") = ""
            .Item("QCModeID") = ""
            .Item("StandardID") = ""
            .Item("ObjectID") = ""
            .Item("StaffID") = ""
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(tmp)
        ListBind.MoveLast()
        ListRead()
        Return tmp
    End Function

    ''' <summary>
    ''' Copies the text, mode, standard, object and staff fields of the current header. CheckID,
    ''' date, branch, approval state, closed flag and creator are reset as in ListAdd. MRowID is not
    ''' assigned, so the row keeps the column default until ListSave returns one.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim rowCopy As DataRow = ListPosition()
        Dim row As DataRow = ListData.NewRow
        With row
            .Item("CheckID") = ""
            .Item("CheckDate") = JS_CurrentDate
            .Item("Memo1") = rowCopy("Memo1")
            .Item("Memo2") = rowCopy("Memo2")
            .Item("TransRS") = rowCopy("TransRS")
            .Item("QCModeID") = rowCopy("QCModeID")
            .Item("StandardID") = rowCopy("StandardID")
            .Item("ObjectID") = rowCopy("ObjectID")
            .Item("StaffID") = rowCopy("StaffID")
            .Item("BranchID") = JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        ListRead()
        Return row
    End Function

    ''' <summary>
    ''' Deletes the current header on the server by MRowID and returns the call's result; the row
    ''' stays in ListData and ListBind, so removing it locally is left to the caller.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim rowDel As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheck_Del"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowDel("MRowID"))
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' ListWrite runs first so a TransRS the user just picked is in the row before it is sent. Only
    ''' ObjectID is taken from the first returned row and then shown by ListRead; an empty result
    ''' leaves the row untouched.
    ''' </summary>
    Public Sub ListGet(_EntryID As String)
        ListWrite()
        Dim tmp As New DataTable
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheck_Get"

            .SqlParaClear()
            .SqlParaAdd("@TransRS", row("TransRS"))
            .SqlParaAdd("@EntryID", _EntryID)
            tmp = .ReturnDataTable
        End With
        If tmp.Rows.Count > 0 Then
            row("ObjectID") = tmp.Rows(0)("ObjectID")
            ListRead()
        End If
    End Sub

    ''' <summary>
    ''' CreatorID comes from the current login rather than the row. On a result row, the returned
    ''' MRowID is written back, which gives a new header its key, and IsReturn becomes the result;
    ''' no result row means False.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tmp As New DataTable
        Dim row As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheck_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@CheckID", row("CheckID"))
            .SqlParaAdd("@CheckDate", row("CheckDate"))
            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))
            .SqlParaAdd("@TransRS", row("TransRS"))
            .SqlParaAdd("@QCModeID", row("QCModeID"))
            .SqlParaAdd("@StandardID", row("StandardID"))
            .SqlParaAdd("@ObjectID", row("ObjectID"))
            .SqlParaAdd("@StaffID", row("StaffID"))
            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@iApp", row("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            tmp = .ReturnDataTable
        End With
        If tmp.Rows.Count > 0 Then
            row("MRowID") = tmp.Rows(0)("MRowID")
            ListRead()
            Return tmp.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Parameterized lookup on QC_tblCheck, returning True when any stored check has the current
    ''' row's CheckID.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False
        Dim row As DataRow = ListPosition()
        Dim tmp As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT CheckID FROM QC_tblCheck WHERE (CheckID=@CheckID)"
            .SqlParaClear()
            .SqlParaAdd("@CheckID", row("CheckID"))
            tmp = .ReturnDataTable
        End With
        If tmp.Rows.Count > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' An empty list yields a new detached row of ListData, so reads give default values and writes
    ''' never reach the list. For a Deleted or Detached current row, AcceptChanges drops deleted
    ''' rows and also commits unsaved edits of every other row, and then the lookup is retried.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then Return ListData.NewRow
        Dim row As DataRow = CType(ListBind.Current, DataRowView).Row
        If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            row = ListPosition()
        End If
        Return row
    End Function

    ''' <summary>
    ''' EndEdit commits the pending edit, then ReadValue refreshes every bound control from the data
    ''' source, so values set in code appear on screen.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Reverse of ListRead: WriteValue pushes what the controls hold into the current row, which
    ''' ListGet and ItemGet need before reading TransRS.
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
    ''' The report is shown only after QC_prtCheck succeeds for this SessionID, with ReportID taken
    ''' from Trans.TransID.
    ''' </summary>
    Public Sub ListPrint()
        If Not RunSP() Then Return
        Dim para As New JS_ParaFR With {.ReportID = Trans.TransID}
        MenuFR.ReportShow(para)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_prtCheck"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery
        End With
    End Function
    'BaseBody#10-----------------------------------------------------------

    'Sub tab Item
    Public Sub ItemLoad()
        ' Replaces ItemData with the lines of the current header by MRowID with @IsTemp 0;
        ' DetailLoad does the same for DetailData.
        Dim rowM As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheckItem_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowM("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Supplies TransID to the list search and the report, and IsApp to the iApp value of new rows.
    ''' </summary>
    Public Property Trans As JS_clsTrans


    ''' <summary>
    ''' Each row that is not deleted gets iRow set to its index plus one, and unchanged rows become
    ''' Added, since SetAdded accepts only Unchanged rows; modified and added rows keep their state.
    ''' Deleted rows still take an index, so rows A, deleted, B get 1 and 3. Parameters map ItemData
    ''' columns by name with SQL type and size.
    ''' </summary>
    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i)("iRow") = i + 1
            ItemData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheckItem_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 15, "RowID")
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 15, "ViewI3ID")
            .SqlParaAdd("@QtyUM1RS", SqlDbType.Decimal, 18, "QtyUM1RS")
            .SqlParaAdd("@QtyUM1CK", SqlDbType.Decimal, 18, "QtyUM1CK")
            .SqlParaAdd("@QtyUM1ER", SqlDbType.Decimal, 18, "QtyUM1ER")
            .SqlParaAdd("@QtyUM1OK", SqlDbType.Decimal, 18, "QtyUM1OK")
            .SqlParaAdd("@QtyUM1PS", SqlDbType.Decimal, 18, "QtyUM1PS")
            .SqlParaAdd("@QtyUM1DM", SqlDbType.Decimal, 18, "QtyUM1DM")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@MPMRowID", SqlDbType.VarChar, 15, "MPMRowID")
            .SqlParaAdd("@POMRowID", SqlDbType.VarChar, 15, "POMRowID")
            .SqlParaAdd("@MOMRowID", SqlDbType.VarChar, 15, "MOMRowID")
            .SqlParaAdd("@GAMRowID", SqlDbType.VarChar, 15, "GAMRowID")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            .SqlParaAdd("@iRow", SqlDbType.Int, 8, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' TransRS picks the fetch procedure: IA, MO or OO, MF or OF, PO, PI, SO, SI. With IsAppend the
    ''' result is merged with preserveChanges True and columns ItemData lacks are ignored; otherwise
    ''' ItemData is replaced.
    ''' </summary>
    Public Sub ItemGet(IsAppend As Boolean)
        ListWrite()
        Dim rowM As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            Select Case rowM("TransRS")
                Case "IA"
                    .SqlText = "QC_spCheckItem_GIA"
                Case "MO", "OO"
                    .SqlText = "QC_spCheckItem_GMO"
                Case "MF", "OF"
                    .SqlText = "QC_spCheckItem_GMF"
                Case "PO"
                    .SqlText = "QC_spCheckItem_GPO"
                Case "PI"
                    .SqlText = "QC_spCheckItem_GPI"
                Case "SO"
                    .SqlText = "QC_spCheckItem_GSO"
                Case "SI"
                    .SqlText = "QC_spCheckItem_GSI"
            End Select
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsLoad", 1)
            If IsAppend Then
                ItemData.Merge(.ReturnDataTable, True, MissingSchemaAction.Ignore)
            Else
                ItemData = .ReturnDataTable
            End If
        End With
    End Sub

    'Sub tab Detail
    Public Sub DetailLoad()
        Dim rowM As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheckDetail_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", rowM("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Same state handling as ItemSave but without iRow numbering; the detail columns are mapped to
    ''' parameters by name.
    ''' </summary>
    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then DetailData.Rows(i).SetAdded()
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheckDetail_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@PRowID", SqlDbType.VarChar, 15, "PRowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 15, "MachineID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@ErrorID", SqlDbType.VarChar, 15, "ErrorID")
            .SqlParaAdd("@iErrorCK", SqlDbType.Decimal, 18, "iErrorCK")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            Return .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' Replaces DetailData with what QC_spCheckDetail_Imp returns for JS_OutputName, dropping the
    ''' current detail rows.
    ''' </summary>
    Public Sub DetailExcel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spCheckDetail_Imp"

            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable
        End With
    End Sub

    Public Sub DetailGet()
        ' Removes deleted item rows, because Field throws on a deleted row, and also commits all
        ' pending item edits.
        ItemData.AcceptChanges()
        ' Nulls become "" or 0, rows with QtyUM1ER zero are dropped, and the rest are grouped by
        ' RowID, ViewI3ID, ItemID, ColorID and SizeID with QtyUM1ER summed. Two rows with equal
        ' keys and QtyUM1ER 2 and 3, plus one with 0, give one group with 5.
        Dim groupbyPurchase = From row In ItemData
                              Let RowID = JS_IsNull(row.Field(Of String)("RowID"), "")
                              Let ViewI3ID = JS_IsNull(row.Field(Of String)("ViewI3ID"), "")
                              Let ItemID = JS_IsNull(row.Field(Of String)("ItemID"), "")
                              Let ColorID = JS_IsNull(row.Field(Of String)("ColorID"), "")
                              Let SizeID = JS_IsNull(row.Field(Of String)("SizeID"), "")
                              Let QtyUM1RS = JS_IsNull(row.Field(Of Decimal?)("QtyUM1RS"), 0)
                              Let QtyUM1ER = JS_IsNull(row.Field(Of Decimal?)("QtyUM1ER"), 0)
                              Where QtyUM1ER <> 0
                              Group QtyUM1RS, QtyUM1ER
                              By RowID, ViewI3ID, ItemID, ColorID, SizeID
                              Into Grouped = Group
                              Select ViewI3ID,
                                     RowID,
                                     ItemID,
                                     ColorID,
                                     SizeID,
                                     QtyUM1ER = Grouped.Sum(Function(x) CDec(x.QtyUM1ER))

        'Load cac dong bi thieu vao DetailData
        DetailData.Rows.Clear()

        ' Each group becomes one new detail row: PRowID takes the item RowID and iErrorCK the
        ' summed error quantity, while machine, employee, error code and remarks start blank. The
        ' query is deferred and is evaluated against ItemData on each Count and index.
        Dim i As Integer = 0
        For i = 0 To groupbyPurchase.Count - 1
            Dim rowDetail As DataRow = DetailData.NewRow
            With rowDetail
                .Item("PRowID") = groupbyPurchase(i).RowID
                .Item("ItemID") = groupbyPurchase(i).ItemID
                .Item("ColorID") = groupbyPurchase(i).ColorID
                .Item("SizeID") = groupbyPurchase(i).SizeID
                .Item("iErrorCK") = groupbyPurchase(i).QtyUM1ER
                .Item("MachineID") = ""
                .Item("EmpRowID") = ""
                .Item("ErrorID") = ""
                .Item("Remark1") = ""
                .Item("Remark2") = ""
            End With
            DetailData.Rows.Add(rowDetail)
        Next
        ' Marks the built rows Unchanged; DetailSave later turns them into Added.
        DetailData.AcceptChanges()
    End Sub

    ''' <summary>
    ''' True means at least one row failed the cross-check; each failing row gets a column error on
    ''' ItemID and a RowError text.
    ''' </summary>
    Public Function IsAlone() As Boolean
        Dim isFlag As Boolean = False
        ''Kiem tra mat hang ma khong thuoc Item
        Dim queryAlone = From m In DetailData
                         Group Join f In ItemData On JS_IsNull(m.Field(Of Object)("PRowID"), "") Equals JS_IsNull(f.Field(Of Object)("RowID"), "") Into grp = Group
                         From x In grp.DefaultIfEmpty
                         Where x Is Nothing
                         Select PRowID = JS_IsNull(m.Field(Of Object)("PRowID"), "")
        ' The anti-join only gates the loop, which then tests every detail row again and marks
        ' each whose PRowID matches no item RowID.
        If queryAlone.Count > 0 Then
            For Each rowDetail As DataRow In DetailData.Rows
                Dim queryItem As IEnumerable(Of DataRow) = From row In ItemData Where row.Field(Of String)("RowID").Equals(rowDetail("PRowID")) Select row
                If queryItem.Count <= 0 Then
                    rowDetail.SetColumnError("ItemID", "Mặt hàng này không có trong Tổng hợp lỗi.")
                    rowDetail.RowError = "Dòng này có cột bị lỗi"
                    isFlag = True
                End If
            Next
        End If
        Dim queryAlonee = From f In ItemData
                          Group Join m In DetailData On JS_IsNull(f.Field(Of Object)("RowID"), "") Equals JS_IsNull(m.Field(Of Object)("PRowID"), "") Into grp = Group
                          From x In grp.DefaultIfEmpty
                          Where x Is Nothing
                          Select PRowID = JS_IsNull(f.Field(Of Object)("RowID"), "")
        ' Within the loop, items with QtyUM1ER zero or less are skipped, so only items with an
        ' error quantity must have a detail row.
        If queryAlonee.Count > 0 Then
            For Each rowItem As DataRow In ItemData.Rows
                If rowItem("QtyUM1ER") <= 0 Then
                    Continue For
                End If
                Dim queryDetaill As IEnumerable(Of DataRow) = From row In DetailData Where row.Field(Of String)("PRowID").Equals(rowItem("RowID")) Select row
                If queryDetaill.Count <= 0 Then
                    rowItem.SetColumnError("ItemID", "Mặt hàng này chưa nhập chi tiết lỗi.")
                    rowItem.RowError = "Dòng này có cột bị lỗi"
                    isFlag = True
                End If
            Next
        End If
        Return isFlag
    End Function

    ''' <summary>
    ''' Returns False at the first item whose error quantity and detail total disagree, after a
    ''' warning naming it; True when all pass.
    ''' </summary>
    Public Function IsBalance() As Boolean
        Dim rowRowID As String = ""
        Dim itemCode As String = ""
        Dim qtyErrorItem As Decimal = 0
        Dim qtyErrorDetail As Decimal = 0
        Dim msgError As String = "Số lượng lỗi phải >= Số lượng hàng lỗi." & vbCrLf &
                                 "Anh/Chị vui lòng kiểm tra mã hàng: {0}" & vbCrLf &
                                 vbTab & "- Số lượng hàng bị lỗi: {1}" & vbCrLf &
                                 vbTab & "- Số lượng lỗi chi tiết: {2}"
        ' Field(Of Decimal) requires QtyUM1CK and QtyUM1ER to be non-null here; quantities are
        ' summed per RowID and ItemID.
        Dim sumItemRows = From row In ItemData
                          Let RowID = row.Field(Of String)("RowID")
                          Let ItemID = row.Field(Of String)("ItemID")
                          Let QtyUM1CK = row.Field(Of Decimal)("QtyUM1CK")
                          Let QtyUM1ER = row.Field(Of Decimal)("QtyUM1ER")
                          Group QtyUM1CK, QtyUM1ER
                          By RowID, ItemID
                          Into Grouped = Group
                          Select RowID,
                                 ItemID,
                                 QtyUM1ER = Grouped.Sum(Function(x) x.QtyUM1ER)

        For i As Integer = 0 To sumItemRows.Count - 1
            rowRowID = sumItemRows(i).RowID
            itemCode = sumItemRows(i).ItemID
            qtyErrorItem = sumItemRows(i).QtyUM1ER
            qtyErrorDetail = 0
            ''
            Dim sumDetail = From row In DetailData
                            Let RowID = row.Field(Of String)("PRowID")
                            Let iErrorCK1 = row.Field(Of Decimal)("iErrorCK")
                            Let iErrorCK2 = row.Field(Of Decimal)("iErrorCK")
                            Where RowID.Equals(rowRowID)
                            Group iErrorCK1, iErrorCK2
                            By RowID
                            Into Grouped = Group
                            Select RowID,
                                   iErrorCK = Grouped.Sum(Function(x) x.iErrorCK2)

            ' With no detail row for this RowID the detail total stays 0.
            If sumDetail.Count > 0 Then
                qtyErrorDetail = sumDetail(0).iErrorCK
            End If
            ' With item quantity 5, a detail total of 3 fails while 5 or 7 pass; with item
            ' quantity 0, a total of 2 fails and 0 passes.
            If (qtyErrorItem <= 0 AndAlso qtyErrorDetail > 0) OrElse (qtyErrorItem > 0 AndAlso qtyErrorItem > qtyErrorDetail) Then
                ' The answer to the Yes/No box is not read; the check fails either way.
                JS_MsgBox(String.Format(msgError, itemCode, qtyErrorItem, qtyErrorDetail), MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.Accept)
                Return False
            End If
        Next
        Return True
    End Function
End Class
