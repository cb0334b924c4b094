' Manages wage-rate header records and the detail rows of one header, and reads and writes them
' through stored procedures on the shared server object JS_Common.JS_SVR. ListLoad fills ListData
' and binds it to ListBind. ListPosition resolves the bound row that edit, copy, delete and save
' act on. ListRead and ListWrite move values between the bound controls and that row. DetailLoad
' and TmpSave handle DetailData, keyed by MRowID or by SessionID for temporary data. Each database
' call sets command type, text and parameters on the same shared object, so parameters are cleared
' before new ones are added.
Imports Welvotro.Libs

Public Class YP_clsWageRate
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property TransID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    Public Property DetailData As DataTable

    Public Sub New()
        Me.ListBind = New BindingSource
        Me.ListData = New DataTable
        Me.DetailData = New DataTable
    End Sub

    ''' <summary>
    ''' With isTemp False the whole list is replaced and rebound. With isTemp True only the first
    ''' returned row is passed to JS_UpdateRow with the current row and the "MRowID" key column, so
    ''' the other rows are left as they are.
    ''' </summary>
    Private Sub ListQuery(where As String, isTemp As Boolean)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageRate_Find"
            .SqlParaClear()
            .SqlParaAdd("@TransID", Me.TransID)
            .SqlParaAdd("@Where", where)
            If isTemp Then
                Dim dtTemp As DataTable = .ReturnDataTable
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    JS_Data.JS_UpdateRow(dtTemp.Rows(0), Me.ListPosition, "MRowID")
                End If
            Else
                Me.ListData = .ReturnDataTable
                ' Rebinding is needed because ListData now holds a new table object, and ListBind
                ' would otherwise still show the old one.
                Me.ListBind.DataSource = Me.ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(where As String)
        Call Me.ListQuery(where, False)
    End Sub

    Public Sub ListEdit()
        Dim dr As DataRow = Me.ListPosition
        ' Quotes in the key are doubled before being placed in the WHERE text, so a key A'1 is
        ' sent as 'A''1'. Only the current row is refreshed, and then the controls are reread.
        Call Me.ListQuery(" WHERE (MRowID='" & Replace(dr("MRowID").ToString(), "'", "''") & "')", True)
        Call Me.ListRead()
    End Sub
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = Me.ListData.NewRow
        Call JS_Data.JS_FixNull(dr)
        '默认值
        dr("ApplyDate") = JS_Common.JS_CurrentDate
        ' MoveLast selects the appended row, so ListPosition returns it and ListRead shows its
        ' defaults in the controls.
        Me.ListData.Rows.Add(dr)
        Me.ListBind.MoveLast()
        Call Me.ListRead()
        Return dr
    End Function

    Public Function ListCopy() As DataRow
        Dim dr As DataRow = Me.ListPosition
        Dim newDR As DataRow = Me.ListData.NewRow
        Call JS_Data.JS_FixNull(newDR)
        Call JS_Data.JS_CopyRow(dr, newDR)
        ' The copy does not keep the source key. ListSave writes back whatever MRowID the server
        ' returns.
        newDR("MRowID") = ""
        Me.ListData.Rows.Add(newDR)
        Me.ListBind.MoveLast()
        Call Me.ListRead()
        Return newDR
    End Function

    Public Function ListExcel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageRate_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListDel() As Boolean
        ' Only the server record is deleted here. The local ListData row stays until the list is
        ' reloaded.
        Dim dr As DataRow = Me.ListPosition()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageRate_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", Me.MenuID)
            Return .ExecNonTrans
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim dr As DataRow = Me.ListPosition
        Dim dtTemp As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageRate_Save"
            .SqlParaClear()
            '主表内容:
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@DepartID", dr("DepartID"))
            .SqlParaAdd("@ApplyDate", dr("ApplyDate"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@SessionID", SessionID)
            dtTemp = .ReturnDataTable
        End With
        ' The first result row supplies the key for the local row and the IsReturn flag, which
        ' converts implicitly to Boolean. An empty result gives False and leaves the row
        ' unchanged.
        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
            dr("MRowID") = dtTemp.Rows(0)("MRowID")
            Call Me.ListRead()
            Return dtTemp.Rows(0)("IsReturn")
        Else
            Return False
        End If
    End Function

    Public Function ListPosition() As DataRow
        Dim dr As DataRow = Nothing
        ' A negative position, such as on an empty list, yields a blank detached row, so callers
        ' can read columns without error but nothing they write is kept.
        If Me.ListBind.Position < 0 Then
            dr = Me.ListData.NewRow
            Call JS_Data.JS_FixNull(dr)
        Else
            dr = Me.ListData.Rows(Me.ListBind.Position)
            ' AcceptChanges removes deleted rows and the lookup runs again. For example, if
            ' Rows(2) is Deleted, the row that was at index 3 becomes index 2.
            If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
                Me.ListData.AcceptChanges()
                dr = Me.ListPosition
            End If
        End If
        Return dr
    End Function
    ''' <summary>
    ''' EndEdit commits any pending edit first. Then each binding reloads its control from the data
    ''' source. ListWrite below does the reverse.
    ''' </summary>
    Public Sub ListRead()
        Call Me.ListBind.EndEdit()
        Dim myBind As Binding
        For Each myBind In Me.ListBind.CurrencyManager.Bindings
            Call myBind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        Call Me.ListBind.EndEdit()
        Dim myBind As Binding
        For Each myBind In Me.ListBind.CurrencyManager.Bindings
            Call myBind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        If Me.ListBind Is Nothing Then
            Return 0
        Else
            Return Me.ListBind.Count
        End If
    End Function

    Public Sub ListPrint()
        ' The report is chosen by MenuID and given SessionID, so it can read the rows saved for
        ' this session.
        FR.FR_MenuFR.ReportShow(New JS_ParaFR With {.ReportID = MenuID, .SessionID = SessionID})
    End Sub

    Public Sub DetailLoad(isTemp As Boolean)

        ' IIf evaluates both arguments, so ListPosition("MRowID") runs even when isTemp is True.
        ' The session ID is then the key.
        Dim mrRowID As String = IIf(isTemp,
                                    Me.SessionID, Me.ListPosition("MRowID"))
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageRateDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", mrRowID)
            .SqlParaAdd("@IsTemp", isTemp)
            Me.DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' The row is only added to DetailData. It reaches the server when TmpSave sends the table.
    ''' </summary>
    Public Function EmpNew() As DataRow
        Dim dr As DataRow = Me.DetailData.NewRow
        Call JS_Data.JS_FixNull(dr)
        Me.DetailData.Rows.Add(dr)
        Return dr
    End Function

    Public Sub DetailExcel()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageRateDetail_Excel"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
            Me.DetailData = .ReturnDataTable
        End With
    End Sub

    Public Function TmpSave() As Boolean

        ' Unchanged rows are marked Added so TableSave sends every live row, not only edited ones.
        ' Deleted rows are skipped here but stay in the table with Deleted state.
        For Each dr As DataRow In Me.DetailData.Rows
            With dr
                If .RowState = DataRowState.Deleted Then Continue For
                If .RowState = DataRowState.Unchanged Then
                    .SetAdded()
                End If
                Call .EndEdit()
            End With
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spWageZRtmp_Save"
            .SqlParaClear()
            '明细内容:
            .SqlParaAdd("@SessionID", Me.SessionID)
            ' These parameters take their values from the named DetailData columns with the given
            ' sizes; RowID, for example, allows up to 20 characters.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ModelID", SqlDbType.VarChar, 10, "ModelID")
            .SqlParaAdd("@ProdLineID", SqlDbType.VarChar, 10, "ProdLineID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@KindID", SqlDbType.VarChar, 5, "KindID")
            .SqlParaAdd("@MacEmp", SqlDbType.TinyInt, 18, "MacEmp")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@EmpRate", SqlDbType.Decimal, 18, "EmpRate")
            Return .TableSave(Me.DetailData)
        End With

    End Function

End Class
