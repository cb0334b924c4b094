' Keeps a list of master time records and, for the selected record, a table of employee detail
' rows, exchanging both with the database through stored procedures on the JS_Common.JS_SVR
' command object. The list lives in ListData behind ListBind. Nearly every method reads the
' selected record through ListPosition, so the binding position decides which record is saved,
' deleted, printed or used to fetch details. Each server call sets the command type and procedure
' name, clears the parameters, adds new ones and then executes, because the same command object is
' reused. EmpData is replaced whole by each detail loader and sent back in one batch by EmpSave.
Imports Welvotro.Libs
Public Class HT_clsTimeVert
    Public Property SessionID As String
    Public Property MenuID As String

    'Listing ==================
    Public Property Saved As Byte

    'Detail ===================
    Public Property Trans As New JS_clsTrans
    ''' <summary>
    ''' Its Position marks the selected master row, and ListQuery rebinds it to a fresh ListData on
    ''' full loads.
    ''' </summary>
    Public Property ListBind As New BindingSource
    Public Property ListData As New DataTable

    ''' <summary>
    ''' DetailLoad, Emp_Get, Emp_Set and Emp_Excel each replace this table rather than merge into
    ''' it, so unsaved detail edits are lost when any of them runs.
    ''' </summary>
    Public Property EmpData As New DataTable

    ''' <summary>
    ''' With IsTemp False the whole list is replaced and rebound. With IsTemp True only the first
    ''' returned row is merged into the selected row by JS_UpdateRow, matched on MRowID, and an
    ''' empty result leaves the list untouched.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVert_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)

            If Not IsTemp Then
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            Else
                Dim dt = .ReturnDataTable
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition, "MRowID")
                    Return
                End If
            End If
        End With
    End Sub

#Region "Listing"
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim r = ListPosition()
        ' Single quotes in the key are doubled, so a key A'B becomes 'A''B' and stays one SQL
        ' literal. Only the current row is refreshed.
        Dim where As String = " WHERE (H.MRowID='" & Replace(r.Item("MRowID").ToString(), "'", "''") & "')"
        ListQuery(where, True)
    End Sub


    ''' <summary>
    ''' Fills nulls, defaults both dates from the current date, sets iApp to 1 when Trans.IsApp
    ''' holds and 3 otherwise, then selects the new row and loads it into the bound controls.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim r = ListData.NewRow()
        JS_FixNull(r)
        With r
            .Item("Date1") = JS_Date1(JS_CurrentDate)
            .Item("Date2") = JS_Date2(JS_CurrentDate)
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(r)
        ' MoveLast selects the new row only if it lands last in the binding's view.
        ListBind.MoveLast()
        ListRead()
        Return r
    End Function

    Public Function ListCopy() As DataRow
        Dim r0 = ListPosition()
        Dim r = ListData.NewRow()
        JS_FixNull(r)
        JS_CopyRow(r0, r)
        With r
            ' A blank key makes ListSave store the copy as a new record instead of overwriting the
            ' source. The key returned by the server is written back afterwards.
            .Item("MRowID") = ""
            .Item("iApp") = IIf(Trans.IsApp, 1, 3)
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(r)
        ListBind.MoveLast()
        ListRead()
        Return r
    End Function

    ''' <summary>
    ''' The row is deleted only on the server. The local row stays in ListData until the caller
    ''' removes it or reloads.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim r As DataRow = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVert_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim r = ListPosition()

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVert_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@BranchID", r.Item("BranchID"))
            .SqlParaAdd("@DepartID", r.Item("DepartID"))
            .SqlParaAdd("@Date1", r.Item("Date1"))
            .SqlParaAdd("@Date2", r.Item("Date2"))
            .SqlParaAdd("@Memo1", r.Item("Memo1"))
            .SqlParaAdd("@Memo2", r.Item("Memo2"))
            .SqlParaAdd("@iApp", r.Item("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", Saved)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            r.Item("MRowID") = dt.Rows(0).Item("MRowID")
            ListRead()
            Return CBool(dt.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If
    End Function
#End Region

    ''' <summary>
    ''' With no selection (Position below zero), this returns a detached row whose nulls are filled,
    ''' so callers read empty values instead of failing.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim r As DataRow
        If ListBind.Position < 0 Then
            r = ListData.NewRow()
            JS_FixNull(r)
        Else
            r = CType(ListBind.Current, DataRowView).Row
            If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then
                ' AcceptChanges commits pending deletions, which removes deleted rows from the
                ' table and the view. The lookup is then repeated on whatever row is now current.
                ListData.AcceptChanges()
                r = ListPosition()
            End If
        End If
        Return r
    End Function

    ''' <summary>
    ''' Commits pending edits, then makes each control binding reread its value from the current
    ''' row.
    ''' </summary>
    Public Sub ListRead()
        Dim b As Binding
        ListBind.EndEdit()
        For Each b In ListBind.CurrencyManager.Bindings
            b.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' The reverse of ListRead: it pushes control values into the row, so control input reaches the
    ''' row only after this runs.
    ''' </summary>
    Public Sub ListWrite()
        Dim b As Binding
        ListBind.EndEdit()
        For Each b In ListBind.CurrencyManager.Bindings
            b.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        ' Returns 0 when the binding source is Nothing.
        Return If(ListBind Is Nothing, 0, ListBind.Count)
    End Function

    Public Sub ListPrint()
        ' The report is shown only if the print procedure succeeds. It is keyed by MenuID.
        If Not RunSP() Then Return
        Dim para As New JS_ParaFR
        para.ReportID = MenuID
        FR.FR_MenuFR.ReportShow(para)
    End Sub
    ''' <summary>
    ''' Runs the print procedure for the selected MRowID with the output name before the report is
    ''' shown.
    ''' </summary>
    Private Function RunSP() As Boolean
        Dim r = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_prtTimeVert"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    Public Sub DetailLoad()
        Dim r = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVertDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            EmpData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Every non-deleted row goes to TableSave marked as Added or Modified. The typed parameters
    ''' name the EmpData column that each takes its value from. SessionID and IsSet are the same for
    ''' every row.
    ''' </summary>
    Public Function EmpSave(ByVal IsSet As Boolean) As Boolean
        For j = 0 To EmpData.Rows.Count - 1
            With EmpData.Rows(j)
                If .RowState = DataRowState.Deleted Then Continue For
                ' SetAdded is valid only on Unchanged rows. Marking them makes the batch send all
                ' current rows, not just edited ones, while deleted rows keep their Deleted state.
                If .RowState = DataRowState.Unchanged Then .SetAdded()
                .EndEdit()
            End With
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVertDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@KeyID", SqlDbType.VarChar, 20, "KeyID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@ShiftID", SqlDbType.VarChar, 10, "ShiftID")
            .SqlParaAdd("@WorkDate", SqlDbType.DateTime, 18, "WorkDate")
            .SqlParaAdd("@WorkHour1", SqlDbType.Decimal, 18, "WorkHour1")
            .SqlParaAdd("@WorkHour2", SqlDbType.Decimal, 18, "WorkHour2")
            .SqlParaAdd("@WorkHourT1", SqlDbType.Decimal, 18, "WorkHourT1")
            .SqlParaAdd("@WorkHourT2", SqlDbType.Decimal, 18, "WorkHourT2")
            .SqlParaAdd("@WorkHourN1", SqlDbType.Decimal, 18, "WorkHourN1")
            .SqlParaAdd("@WorkHourN2", SqlDbType.Decimal, 18, "WorkHourN2")
            .SqlParaAdd("@IsDelMT", SqlDbType.Bit, 2, "IsDelMT")
            .SqlParaAdd("@HalfID", SqlDbType.VarChar, 3, "HalfID")
            .SqlParaAdd("@iWork", SqlDbType.TinyInt, 8, "iWork")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            .SqlParaAdd("@IsSet", IsSet)
            Return .TableSave(EmpData)
        End With
    End Function

    ''' <summary>
    ''' The new row is dated today, with IsDelMT 0 and iWork 1; JS_FixNull fills the other columns.
    ''' It is returned so the caller can set the remaining fields.
    ''' </summary>
    Public Function EmpNew() As DataRow
        Dim r = EmpData.NewRow()
        JS_FixNull(r)
        With r
            .Item("WorkDate") = JS_CurrentDate
            .Item("IsDelMT") = 0
            .Item("iWork") = 1
        End With
        EmpData.Rows.Add(r)
        Return r
    End Function

    ''' <summary>
    ''' Fetches detail rows by the selected row's branch, department and date range. MRowID is not
    ''' passed.
    ''' </summary>
    Public Sub Emp_Get()
        Dim r = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVertDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@BranchID", r.Item("BranchID"))
            .SqlParaAdd("@DepartID", r.Item("DepartID"))
            .SqlParaAdd("@Date1", r.Item("Date1"))
            .SqlParaAdd("@Date2", r.Item("Date2"))
            EmpData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Passes the session, the selected MRowID and its date range.
    ''' </summary>
    Public Sub Emp_Set()
        Dim r = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVertDetail_Set"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", r.Item("MRowID"))

            .SqlParaAdd("@Date1", r.Item("Date1"))
            .SqlParaAdd("@Date2", r.Item("Date2"))
            EmpData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Passes only the date range and the output name.
    ''' </summary>
    Public Sub Emp_Excel()
        Dim r = ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeVertDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@Date1", r.Item("Date1"))
            .SqlParaAdd("@Date2", r.Item("Date2"))
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            EmpData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Returns False when the check procedure returns no rows. Otherwise it shows those rows in a
    ''' modal grid with GridID HTERR and returns True, so True means problems were found.
    ''' </summary>
    Public Function DetailErrors() As Boolean
        Dim r = ListPosition()
        Dim dt As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spTimeSheet_Err"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@MRowID", r.Item("MRowID"))
            .SqlParaAdd("@Date1", r.Item("Date1"))
            .SqlParaAdd("@Date2", r.Item("Date2"))
            dt = .ReturnDataTable
        End With
        If dt.Rows.Count <= 0 Then Return False
        With New AP.AP_frmShowData
            .GridID = "HTERR"
            .Msg = "Danh sách bên dưới là những Nhân viên chấm công bị trùng." & vbCrLf & "Anh/Chị vui lòng kiểm tra lại nhé."
            .Data = dt
            .ShowDialog()
            .Dispose()
        End With
        Return True
    End Function
End Class
