' Two classes send the key set held in a YP_clsDailyList to stored procedures through the shared
' JS_SVR command object, and keep the returned rows in one DataTable, ItemData. ItemLoad fills
' ItemData, TmpSave writes its rows back, and ItemSave and ItemDel run procedures that take only
' the keys and pass the procedure's Boolean result straight back. Each call sets JS_SVR up from
' scratch (command type, procedure name, cleared parameters, then new ones), so calls on it must
' run one at a time. TmpSave needs ItemData to be loaded first. The split class also has
' ItemErrors, which places error rows from AP_DataErr onto ItemData cells by RowID.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.Utils.Frames

#Region "DailyWorkEnd"
''' <summary>
''' Wraps the end-of-work procedures for one key set; all of its calls read their keys from Daily,
''' and TmpSave also reads ItemData.
''' </summary>
Public Class YP_clsDailyWorkEnd
    ''' <summary>
    ''' Set by ItemLoad and read by TmpSave; the rows' RowState decides what TableSave sends.
    ''' </summary>
    Public Property ItemData As DataTable
    ''' <summary>
    ''' Holds the keys (SessionID, MRowID, ModelID, ProdLineID, MachineID, ShiftSub) that every
    ''' procedure in this class receives.
    ''' </summary>
    Public Property Daily As YP_clsDailyList
    ''' <summary>
    ''' Sent only by ItemDel and ItemSave, next to JS_LoginID.
    ''' </summary>
    Public Property MenuID As String
    Public Sub New()
        ' Creating Daily here lets callers set its keys right after construction without a null
        ' check.
        Daily = New YP_clsDailyList
    End Sub
    ''' <summary>
    ''' Returns True only when a table comes back. Any exception is traced, clears ItemData and
    ''' yields False, as a failed call does.
    ''' </summary>
    Public Function ItemLoad() As Boolean
        Dim bRes = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkEnd_Load"
                ' Removes the parameters left on the shared JS_SVR by an earlier call before this
                ' call adds its own.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)
                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
                ItemData = .ReturnDataTable
            End With
            ' A Nothing table with no exception still gives False, so a False result means either
            ' a failure or no table.
            If ItemData IsNot Nothing Then bRes = True
        Catch ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
        Return bRes
    End Function
    Public Function ItemDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkEnd_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@ModelID", Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function TmpSave() As Boolean
        ' Deleted rows are left alone so their deletion is still sent.
        For Each r As DataRow In ItemData.Rows
            If r.RowState = DataRowState.Deleted Then
            Else
                ' Unchanged rows are marked Added so that the save sends the whole loaded set, not
                ' just edited rows. Example: of 5 loaded rows, 1 edited and 1 deleted gives 3
                ' Added, 1 Modified and 1 Deleted. SetAdded accepts only Unchanged rows, which is
                ' why it is guarded.
                If r.RowState = DataRowState.Unchanged Then r.SetAdded()
                ' Commits any edit still in progress so that the row's current values are the ones
                ' bound.
                r.EndEdit()
            End If
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyZEtmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            ' The four-argument form binds the parameter to the named ItemData column, so its
            ' value comes from each row. Only @SessionID above is one fixed value for the whole
            ' save.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MOfRowID", SqlDbType.VarChar, 20, "MOfRowID")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@EmpRow1ID", SqlDbType.VarChar, 20, "EmpRow1ID")
            .SqlParaAdd("@EmpRow2ID", SqlDbType.VarChar, 20, "EmpRow2ID")
            .SqlParaAdd("@EmpRow3ID", SqlDbType.VarChar, 20, "EmpRow3ID")
            .SqlParaAdd("@EmpRow4ID", SqlDbType.VarChar, 20, "EmpRow4ID")
            .SqlParaAdd("@Kind1ID", SqlDbType.VarChar, 5, "Kind1ID")
            .SqlParaAdd("@Kind2ID", SqlDbType.VarChar, 5, "Kind2ID")
            .SqlParaAdd("@Kind3ID", SqlDbType.VarChar, 5, "Kind3ID")
            .SqlParaAdd("@Kind4ID", SqlDbType.VarChar, 5, "Kind4ID")
            .SqlParaAdd("@Step1ID", SqlDbType.VarChar, 20, "Step1ID")
            .SqlParaAdd("@Step2ID", SqlDbType.VarChar, 20, "Step2ID")
            .SqlParaAdd("@Step3ID", SqlDbType.VarChar, 20, "Step3ID")
            .SqlParaAdd("@Step4ID", SqlDbType.VarChar, 20, "Step4ID")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            ' Returns the result of TableSave unchanged; no exception is caught here.
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkEnd_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@ModelID", Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

End Class
#End Region

#Region "DailyWorkSplit"
''' <summary>
''' Same pattern as YP_clsDailyWorkEnd, with a wider row layout for TmpSave, an export query and
''' error mapping.
''' </summary>
Public Class YP_clsDailyWorkSplit
    Public Property ItemData As DataTable
    Public Property Daily As YP_clsDailyList
    Public Property MenuID As String
    Public Sub New()
        ' Creating Daily here lets callers set its keys before the first procedure call.
        Daily = New YP_clsDailyList
    End Sub
    Public Function ItemLoad() As Boolean
        Dim bRes = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkSplit_Load"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)
                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
                ' Whatever the procedure returns, including Nothing, replaces the previous
                ' ItemData.
                ItemData = .ReturnDataTable
            End With
            If ItemData IsNot Nothing Then bRes = True
        Catch ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
        Return bRes
    End Function

    ''' <summary>
    ''' The export result replaces ItemData, so the rows that ItemLoad put there are gone after this
    ''' call. Load again before TmpSave or ItemErrors if those rows are needed.
    ''' </summary>
    Public Function ItemExcel() As Boolean
        Dim bRes = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkSplit_Excel"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)
                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
                ' The only extra input compared with ItemLoad is the output name taken from
                ' JS_OutputName.
                .SqlParaAdd("@OutputName", JS_OutputName)
                ItemData = .ReturnDataTable
            End With
            ' If ReturnDataTable throws, the empty Catch leaves ItemData as it was before the call
            ' and the result is False; nothing is traced.
            If ItemData IsNot Nothing Then bRes = True
        Catch ex As Exception
        End Try
        Return bRes
    End Function

    ''' <summary>
    ''' Same keys as ItemLoad, plus the user and MenuID. Exceptions are not caught here.
    ''' </summary>
    Public Function ItemDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkSplit_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@ModelID", Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    Public Function TmpSave() As Boolean
        ' Same row preparation as in the end-of-work class: rows that are not deleted become Added
        ' or stay Modified before TableSave.
        For Each r As DataRow In ItemData.Rows
            If r.RowState = DataRowState.Deleted Then
            Else
                If r.RowState = DataRowState.Unchanged Then r.SetAdded()
                r.EndEdit()
            End If
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyZStmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MOfRowID", SqlDbType.VarChar, 20, "MOfRowID")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            ' The split layout adds a third quantity and adjustment, start and end times, and
            ' decimal time and speed columns to the end-of-work row layout.
            .SqlParaAdd("@QtyUM3IV", SqlDbType.Decimal, 18, "QtyUM3IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@AdjQty3", SqlDbType.Decimal, 18, "AdjQty3")
            ' The size of 18 goes with a DateTime type here; the column name sets where the value
            ' comes from.
            .SqlParaAdd("@TimeStart", SqlDbType.DateTime, 18, "TimeStart")
            .SqlParaAdd("@TimeEnd", SqlDbType.DateTime, 18, "TimeEnd")
            .SqlParaAdd("@SpeedRun", SqlDbType.Decimal, 18, "SpeedRun")
            .SqlParaAdd("@TimeWork", SqlDbType.Decimal, 18, "TimeWork")
            .SqlParaAdd("@TimeChange", SqlDbType.Decimal, 18, "TimeChange")
            .SqlParaAdd("@TimeRepair", SqlDbType.Decimal, 18, "TimeRepair")
            .SqlParaAdd("@TimeStop", SqlDbType.Decimal, 18, "TimeStop")
            .SqlParaAdd("@TimeWait", SqlDbType.Decimal, 18, "TimeWait")
            .SqlParaAdd("@TimeOther", SqlDbType.Decimal, 18, "TimeOther")
            .SqlParaAdd("@TimesChange", SqlDbType.Decimal, 18, "TimesChange")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            .SqlParaAdd("@EmpRow1ID", SqlDbType.VarChar, 20, "EmpRow1ID")
            .SqlParaAdd("@EmpRow2ID", SqlDbType.VarChar, 20, "EmpRow2ID")
            .SqlParaAdd("@EmpRow3ID", SqlDbType.VarChar, 20, "EmpRow3ID")
            .SqlParaAdd("@EmpRow4ID", SqlDbType.VarChar, 20, "EmpRow4ID")
            .SqlParaAdd("@Kind1ID", SqlDbType.VarChar, 5, "Kind1ID")
            .SqlParaAdd("@Kind2ID", SqlDbType.VarChar, 5, "Kind2ID")
            .SqlParaAdd("@Kind3ID", SqlDbType.VarChar, 5, "Kind3ID")
            .SqlParaAdd("@Kind4ID", SqlDbType.VarChar, 5, "Kind4ID")
            .SqlParaAdd("@Step1ID", SqlDbType.VarChar, 20, "Step1ID")
            .SqlParaAdd("@Step2ID", SqlDbType.VarChar, 20, "Step2ID")
            .SqlParaAdd("@Step3ID", SqlDbType.VarChar, 20, "Step3ID")
            .SqlParaAdd("@Step4ID", SqlDbType.VarChar, 20, "Step4ID")

            ' Relies on ItemData being loaded by ItemLoad; the table is not checked for Nothing
            ' first.
            Return .TableSave(ItemData)
        End With
    End Function
    ''' <summary>
    ''' Returns the procedure's Boolean result unchanged. Exceptions are not caught.
    ''' </summary>
    Public Function ItemSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkSplit_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@ModelID", Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Returns True when at least one ItemData row ends up carrying an error from the error table
    ''' for this session and Daily.TransID.
    ''' </summary>
    Public Function ItemErrors() As Boolean
        Dim dtE = AP_DataErr(Daily.SessionID, Daily.TransID, JS_BranchID, Today, "", 2)
        ' No error rows means False without touching ItemData, so errors set on it by an earlier
        ' run stay in place.
        If dtE.Rows.Count <= 0 Then Return False
        Dim iRow As Integer = -1
        For Each r As DataRow In dtE.Rows
            ' Matches each error to an ItemData row by RowID. A negative index means no match, and
            ' that error is skipped.
            iRow = JS_FindInTable(ItemData, "RowID", r.Item("RowID"))
            If iRow < 0 Then Continue For
            Dim rData = ItemData.Rows(iRow)
            ' Marks the cell named by ColID with ErrorText. Example: three error rows, one with an
            ' unknown RowID, mark cells on at most two data rows.
            rData.SetColumnError(r!ColID, r!ErrorText)
            ' Adds a fixed row-level message once the row has any cell error, so the row itself
            ' also shows as having an error.
            If ItemData.Rows(iRow).HasErrors Then ItemData.Rows(iRow).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
        Next
        ' The result comes from the whole table, so errors already on rows before this call also
        ' count.
        If ItemData.HasErrors Then Return True
        Return False
    End Function
End Class
#End Region
