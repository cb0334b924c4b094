' Manages price-matrix headers and their item rows: ListData holds the header rows, shown through
' ListBind, and ItemData holds the item prices for one header. Every server call goes through the
' shared JS_Common.JS_SVR object, so each method sets its command type and text, clears old
' parameters and then adds its own before executing. ListPosition supplies the current header row
' to almost every other method. ListAdd and ListCopy append a local row, move to it and refresh
' the controls; ListSave then sends that row and stores the MRowID that comes back. Item rows are
' loaded by the header's MRowID but saved and printed under SessionID.
Imports System.Data
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.SVR
Imports System.Windows.Forms
Imports Welvotro.FR

Public Class PM_clsPriceMatrix
    Public Property SessionID As String
    ''' <summary>
    ''' ListSave passes this to the procedure, and ListExists only checks for a duplicate MatrixID
    ''' when it is 2.
    ''' </summary>
    Public Property iSave As Byte
    Public Property Trans As JS_clsTrans
    Public Property Code As New AD_clsTransCode
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property ItemData As New DataTable

    ''' <summary>
    ''' When isTemp is False, the whole list is replaced. When isTemp is True, only the first
    ''' returned row is passed to JS_Data.JS_UpdateRow with the current row and the MRowID column
    ''' name.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrix_Find"

            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@TransID", Trans.TransID)
            .SqlParaAdd("@Where", where)

            If isTemp Then
                Dim Tmp = .ReturnDataTable()
                ' A Nothing or empty result leaves the current row as it was.
                If Tmp IsNot Nothing AndAlso Tmp.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(Tmp.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ' ListBind is rebound because it would otherwise keep showing the old table.
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub

    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim R = ListPosition()
        ' Single quotes are doubled so the value stays inside the SQL literal. For example, A'1
        ' becomes 'A''1'.
        Dim sWhere As String = " WHERE (Q.MRowID='" & Replace(R("MRowID").ToString(), "'", "''") & "')"
        ListQuery(sWhere, True)
    End Sub

    Public Function ListAdd() As DataRow
        Dim R = ListData.NewRow
        ' The fields below are set after JS_FixNull, so they override whatever it fills in.
        JS_Data.JS_FixNull(R)

        With R
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("OrglID") = "VND"
            .Item("Date1") = JS_Common.JS_CurrentDate
            .Item("Date2") = JS_Common.JS_CurrentDate
            ' iApp becomes 1 when Trans.IsApp is true and 3 otherwise.
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(R)
        ' Moving to the last position makes the new row current for ListPosition, and ListRead
        ' then pushes it to the bound controls.
        ListBind.MoveLast()
        ListRead()
        Return R
    End Function

    Public Function ListCopy() As DataRow
        Dim OldRow = ListPosition()
        Dim NewRow = ListData.NewRow

        JS_Data.JS_FixNull(NewRow)
        JS_Data.JS_CopyRow(OldRow, NewRow)
        With NewRow
            ' The copy gets blank keys. ListSave sends the blanks and takes its MRowID from the
            ' procedure's result.
            .Item("MRowID") = ""
            .Item("MatrixID") = ""
            .Item("BranchID") = JS_Common.JS_BranchID
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("iClosed") = 0
            .Item("CreatorID") = JS_Common.JS_LoginID
        End With
        ListData.Rows.Add(NewRow)
        ListBind.MoveLast()
        ListRead()
        Return NewRow
    End Function

    ''' <summary>
    ''' Deletes on the server only; the row stays in ListData. The result of ExecNonTrans is
    ''' returned.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim R = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrix_Del"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim R = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrix_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@MatrixID", R("MatrixID"))
            .SqlParaAdd("@BranchID", R("BranchID"))
            .SqlParaAdd("@ObjectID", R("ObjectID"))
            .SqlParaAdd("@OrglID", R("OrglID"))
            .SqlParaAdd("@Date1", R("Date1"))
            .SqlParaAdd("@Date2", R("Date2"))
            .SqlParaAdd("@Memo1", R("Memo1"))
            .SqlParaAdd("@Memo2", R("Memo2"))
            .SqlParaAdd("@IsBranch", R("IsBranch"))
            .SqlParaAdd("@iApp", R("iApp"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@FixedID", Code.FixedID)
            .SqlParaAdd("@LenNo", Code.LenNo)
            .SqlParaAdd("@IsFront", Code.IsFront)
            .SqlParaAdd("@IsAutoID", Trans.IsAuto)
            .SqlParaAdd("@SessionID", SessionID)

            ' The first result row supplies the new MRowID and the IsReturn flag.
            dt = .ReturnDataTable()
        End With

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            R("MRowID") = dt.Rows(0)("MRowID")
            ListRead()
            Return CBool(dt.Rows(0)("IsReturn"))
        Else
            ' With no result, the row's MRowID is left unchanged.
            Return False
        End If
    End Function

    Public Function ListExists() As Boolean
        ' In every other save mode, no duplicate is reported.
        If iSave <> 2 Then Return False

        Dim R = ListPosition()

        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT MatrixID FROM PM_tblPriceMatrix WHERE (MatrixID = @MatrixID)"

            .SqlParaClear()
            .SqlParaAdd("@MatrixID", R("MatrixID"))
            dt = .ReturnDataTable()
        End With

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' With no current position, this returns a new row that is never added to ListData, so values
    ''' written to it are not kept.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim R As DataRow

        If ListBind.Position < 0 Then
            R = ListData.NewRow
            JS_Data.JS_FixNull(R)
        Else
            R = CType(ListBind.Current, DataRowView).Row
            If R.RowState = DataRowState.Deleted OrElse R.RowState = DataRowState.Detached Then
                ' AcceptChanges removes deleted rows and marks all other rows Unchanged. The
                ' recursive call then reads whatever row is now current.
                ListData.AcceptChanges()
                R = ListPosition()
            End If
        End If
        Return R
    End Function

    ''' <summary>
    ''' ReadValue copies data-source values into the controls, while ListWrite's WriteValue copies
    ''' control values back. EndEdit first commits any pending edit.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    Public Sub ListPrint()
        ' The report is shown only if the preparation procedure succeeds.
        If RunSP() = False Then Return

        Dim p As New JS_ParaFR
        p.ReportID = Trans.TransID
        FR_MenuFR.ReportShow(p)
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_prtPriceMatrix"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

#Region "Detail"
    ''' <summary>
    ''' ItemData is replaced with a new table for the current header's MRowID.
    ''' </summary>
    Public Sub DetailLoad()
        Dim R = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrixItem_Load"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", R("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable()
        End With
    End Sub

    Public Function ItemSave() As Boolean
        For i As Integer = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            ' SetAdded throws unless the row is Unchanged. It is used so every row that is not
            ' deleted is sent as an insert, not only edited rows; modified rows stay Modified.
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()
            ItemData.Rows(i).EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrixItem_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter is bound to the ItemData column of the same name, so TableSave fills
            ' it per row.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 25, "SizeID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")
            .SqlParaAdd("@QtyUM", SqlDbType.Decimal, 18, "QtyUM")
            .SqlParaAdd("@UnitUM", SqlDbType.Decimal, 18, "UnitUM")
            Return .TableSave(ItemData)
        End With
    End Function

    Public Function ItemNew() As DataRow
        Dim R = ItemData.NewRow
        JS_Data.JS_FixNull(R)
        ' The blank row is added right away, and the caller fills its fields.
        ItemData.Rows.Add(R)

        Return R
    End Function

    Public Sub Inherit_Get(_DataID As String)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrixItem_IHR"

            .SqlParaClear()
            .SqlParaAdd("@DataID", _DataID)
            .SqlParaAdd("@EntryID", SessionID)
            Dim Dt As DataTable = .ReturnDataTable
            ' Accepting first commits pending deletions and clears the Added and Modified states
            ' of earlier rows before the merge. Columns in the result that ItemData lacks are
            ' ignored.
            ItemData.AcceptChanges()
            ItemData.Merge(Dt, True, MissingSchemaAction.Ignore)
        End With
    End Sub

    Public Sub ItemExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "PM_spPriceMatrixItem_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)

            ' Any earlier rows in ItemData are dropped and replaced by the import result.
            ItemData = .ReturnDataTable
        End With
    End Sub
#End Region
End Class
