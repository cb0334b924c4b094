' Backs an item sheet screen with a master list plus two child tables, detail lines and employee
' lines, all read and written through stored procedures on the shared JS_SVR object. Master rows
' live in ListData behind ListBind, and most list methods find their target through ListPosition;
' ListRead and ListWrite move values between that row and controls bound to ListBind. Detail and
' employee rows load either for the current master row's MRowID or for the set keyed by SessionID,
' and their saves write into that SessionID set. ListSave then sends SessionID and iSave with the
' master fields. JS_SVR's command text and parameters are shared state, so each call clears and
' sets them fully before executing.
Imports System.Windows.Forms
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Data
Public Class YP_clsItemSheet
#Region "Property"
    ''' <summary>
    ''' Used as the key for temporary detail and employee rows, and passed to the master save so the
    ''' procedure can find them.
    ''' </summary>
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property TransID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    ''' <summary>
    ''' Created with the instance so controls can bind to it before ListLoad assigns ListData as its
    ''' DataSource.
    ''' </summary>
    Public Property ListBind As New BindingSource
    Public Property DetailData As DataTable
    Public Property EmpData As DataTable
#End Region

#Region "List Method"
    ''' <summary>
    ''' With isTemp False the result replaces ListData and is rebound. With isTemp True only the
    ''' first returned row is passed to JS_UpdateRow with the current row and the key column MRowID,
    ''' so the rest of the list and the position are left alone.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheet_Find"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim res = .ReturnDataTable
                If res IsNot Nothing AndAlso res.Rows.Count > 0 Then
                    JS_UpdateRow(res.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim row = ListPosition()
        ' Quotes are doubled so the key stays inside the literal, e.g. A'1 becomes 'A''1'.
        Dim where As String = " WHERE (MRowID='" & row("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(where, True)
        ' Called after the refresh so bound controls show the reloaded values.
        ListRead()
    End Sub
    Public Function ListAdd() As DataRow
        Dim row = ListData.NewRow()
        JS_FixNull(row)
        row("WorkDate") = JS_CurrentDate

        ListData.Rows.Add(row)
        ' Moving to the new row makes it current, so ListPosition, ListSave and the bound controls
        ' act on it.
        ListBind.MoveLast()
        ListRead()

        Return row
    End Function

    Public Function ListCopy() As DataRow
        Dim s_row = ListPosition()

        Dim t_row = ListData.NewRow()
        JS_FixNull(t_row)

        JS_CopyRow(s_row, t_row)
        ' Clearing the key stops the copy from carrying the source row's MRowID into ListSave,
        ' ListDel or DetailLoad.
        t_row("MRowID") = ""

        ListData.Rows.Add(t_row)
        ListBind.MoveLast()
        ListRead()

        Return t_row
    End Function

    ''' <summary>
    ''' Only the success flag comes back; ListData is not changed.
    ''' </summary>
    Public Function ListExcel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheet_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' The row stays in ListData; the result only reports whether the procedure ran.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim row = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheet_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim row = ListPosition()
        Dim res As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheet_Save"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@DepartID", row("DepartID"))
            .SqlParaAdd("@WorkDate", row("WorkDate"))
            .SqlParaAdd("@ShiftSub", row("ShiftSub"))
            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)

            res = .ReturnDataTable()
        End With

        ' The first result row supplies the key, written back so a new row gets its MRowID, and
        ' IsReturn as the outcome. An empty or missing result returns False and leaves the row
        ' untouched.
        If res IsNot Nothing AndAlso res.Rows.Count > 0 Then
            row("MRowID") = res.Rows(0)("MRowID")
            ListRead()

            Return CBool(res.Rows(0)("IsReturn"))
        End If
        Return False
    End Function
    ''' <summary>
    ''' With no current position a blank row is returned that is never added to ListData, so callers
    ''' read empty fields instead of failing.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        If ListBind.Position < 0 Then
            row = ListData.NewRow()
            JS_FixNull(row)
        Else
            row = CType(ListBind.Current, DataRowView).Row
            If (row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached) Then
                ' AcceptChanges removes deleted rows, and also commits every other pending change
                ' in ListData; the recursive call then returns whatever row becomes current.
                ListData.AcceptChanges()
                row = ListPosition()
            End If
        End If
        Return row
    End Function

    Public Sub ListRead()
        ' EndEdit first commits any pending edit on the current row so it is not lost before
        ' controls are refreshed.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    Public Sub ListWrite()
        ' Pushes control values into the current row, the reverse of ListRead.
        ListBind.EndEdit()
        For Each b As Binding In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If ListBind Is Nothing Then
            Return 0
        End If
        Return ListBind.Count
    End Function
    Public Sub ListPrint()

    End Sub
#End Region

#Region "Detail Method"

    Public Sub DetailLoad(isTemp As Boolean)
        ' IIf evaluates both arms, so ListPosition runs even for a temporary load; in that case
        ' SessionID is sent as the key.
        Dim MRowID As String = CStr(IIf(isTemp, SessionID, ListPosition()("MRowID")))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheetDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ' The loaded table replaces DetailData, so rows from DetailNew that were not saved are
            ' dropped.
            DetailData = .ReturnDataTable
        End With
    End Sub
    Public Function DetailNew() As DataRow
        Dim row = DetailData.NewRow
        JS_FixNull(row)
        DetailData.Rows.Add(row)
        Return row
    End Function
    Public Sub DetailExcel()
        With JS_SVR
            '載入內容
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheetDetail_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            ' Replaces DetailData with the export procedure's result.
            DetailData = .ReturnDataTable()
        End With
    End Sub

    Public Function DetailSave() As Boolean
        '先將目前所有變更的資料，先改為[Added]，則後續新增處理、或修改處理，均設定為RowState=Added 
        For Each r As DataRow In DetailData.Rows
            With r
                ' Deleted rows are skipped here but stay in the table for TableSave.
                If .RowState = DataRowState.Deleted Then
                    Continue For
                Else
                    ' Only Unchanged rows are switched to Added; Added and Modified rows keep
                    ' their state, so TableSave receives every row that is not deleted as a
                    ' change.
                    If .RowState = DataRowState.Unchanged Then
                        .SetAdded()
                    End If
                End If
                .EndEdit()
            End With
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheetTmp1_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' From here the last argument names a DetailData column rather than a value, so
            ' TableSave can take each row's own value.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ModelID", SqlDbType.VarChar, 10, "ModelID")
            .SqlParaAdd("@ProdLineID", SqlDbType.VarChar, 10, "ProdLineID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@SOID", SqlDbType.VarChar, 20, "SOID")
            .SqlParaAdd("@SeriesID", SqlDbType.VarChar, 20, "SeriesID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@SalaUMID", SqlDbType.VarChar, 20, "SalaUMID")
            .SqlParaAdd("@SalaHour", SqlDbType.Decimal, 18, "SalaHour")
            .SqlParaAdd("@SalaQty", SqlDbType.Decimal, 18, "SalaQty")
            .SqlParaAdd("@SalaRate", SqlDbType.Decimal, 18, "SalaRate")
            .SqlParaAdd("@PrevProdID", SqlDbType.VarChar, 25, "PrevProdID")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            ' The finishing line's level-0 norms (YPEO's T01..L04).
            For Each c In {"T01", "T02", "T21", "T24", "L01", "L04"}
                ' Builds @T01, @T02 and so on, each Decimal bound to the column of the same name.
                .SqlParaAdd("@" & c, SqlDbType.Decimal, 18, c)
            Next
            ' Twenty employee slot columns, EmpRow01ID to EmpRow20ID, each VarChar 20 bound by
            ' name.
            .SqlParaAdd("@EmpRow01ID", SqlDbType.VarChar, 20, "EmpRow01ID")
            .SqlParaAdd("@EmpRow02ID", SqlDbType.VarChar, 20, "EmpRow02ID")
            .SqlParaAdd("@EmpRow03ID", SqlDbType.VarChar, 20, "EmpRow03ID")
            .SqlParaAdd("@EmpRow04ID", SqlDbType.VarChar, 20, "EmpRow04ID")
            .SqlParaAdd("@EmpRow05ID", SqlDbType.VarChar, 20, "EmpRow05ID")
            .SqlParaAdd("@EmpRow06ID", SqlDbType.VarChar, 20, "EmpRow06ID")
            .SqlParaAdd("@EmpRow07ID", SqlDbType.VarChar, 20, "EmpRow07ID")
            .SqlParaAdd("@EmpRow08ID", SqlDbType.VarChar, 20, "EmpRow08ID")
            .SqlParaAdd("@EmpRow09ID", SqlDbType.VarChar, 20, "EmpRow09ID")
            .SqlParaAdd("@EmpRow10ID", SqlDbType.VarChar, 20, "EmpRow10ID")
            .SqlParaAdd("@EmpRow11ID", SqlDbType.VarChar, 20, "EmpRow11ID")
            .SqlParaAdd("@EmpRow12ID", SqlDbType.VarChar, 20, "EmpRow12ID")
            .SqlParaAdd("@EmpRow13ID", SqlDbType.VarChar, 20, "EmpRow13ID")
            .SqlParaAdd("@EmpRow14ID", SqlDbType.VarChar, 20, "EmpRow14ID")
            .SqlParaAdd("@EmpRow15ID", SqlDbType.VarChar, 20, "EmpRow15ID")
            .SqlParaAdd("@EmpRow16ID", SqlDbType.VarChar, 20, "EmpRow16ID")
            .SqlParaAdd("@EmpRow17ID", SqlDbType.VarChar, 20, "EmpRow17ID")
            .SqlParaAdd("@EmpRow18ID", SqlDbType.VarChar, 20, "EmpRow18ID")
            .SqlParaAdd("@EmpRow19ID", SqlDbType.VarChar, 20, "EmpRow19ID")
            .SqlParaAdd("@EmpRow20ID", SqlDbType.VarChar, 20, "EmpRow20ID")
            ' The result of TableSave is returned as is.
            Return .TableSave(DetailData)
        End With
    End Function

#End Region

#Region "Emp Method"

    Public Sub EmpLoad(isTemp As Boolean)
        ' Same key choice as DetailLoad, including IIf calling ListPosition in both cases.
        Dim MRowID As String = CStr(IIf(isTemp, SessionID, ListPosition()("MRowID")))
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheetEmp_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            ' Replaces EmpData, so rows from EmpNew that were not saved are dropped.
            EmpData = .ReturnDataTable
        End With
    End Sub
    Public Function EmpNew() As DataRow
        Dim row = EmpData.NewRow
        JS_FixNull(row)
        EmpData.Rows.Add(row)
        Return row
    End Function
    Public Sub EmpExcel()
        With JS_SVR
            '載入內容
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheetEmp_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            EmpData = .ReturnDataTable()
        End With
    End Sub

    ''' <summary>
    ''' Follows the DetailSave pattern: rows that are not deleted are marked as changes, then saved
    ''' under SessionID through the second temporary procedure with four columns bound by name.
    ''' </summary>
    Public Function EmpSave() As Boolean
        '先將目前所有變更的資料，先改為[Added]，則後續新增處理、或修改處理，均設定為RowState=Added 
        For Each r As DataRow In EmpData.Rows
            With r
                If .RowState = DataRowState.Deleted Then
                    Continue For
                Else
                    If .RowState = DataRowState.Unchanged Then
                        ' Unchanged rows become Added so rows the user did not touch are still
                        ' sent to the procedure.
                        .SetAdded()
                    End If
                End If
                .EndEdit()
            End With
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spItemSheetTmp2_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@SalaHour", SqlDbType.Decimal, 18, "SalaHour")
            .SqlParaAdd("@SalaRate", SqlDbType.Decimal, 18, "SalaRate")

            Return .TableSave(EmpData)
        End With
    End Function
#End Region

End Class
