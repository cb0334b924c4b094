' Loads, exports, edits and saves employee rows for one daily work entry, keyed by the fields of
' the Daily object created in the constructor. Those fields must be filled before EmpLoad or
' EmpExcel, which fill EmpData. EmpNew and EmpSave then work on that table, and EmpSave sends its
' rows to the save procedure under Daily's SessionID.
Imports Welvotro.Libs

Public Class YP_clsDailyWorkEmp
    Public Property EmpData As DataTable
    Public Property Daily As YP_clsDailyList

    Public Sub New()
        Daily = New YP_clsDailyList()
    End Sub

    Public Function EmpLoad() As Boolean
        Dim aFlag As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkEmp_Load"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)
                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
                .SqlParaAdd("@IsTemp", 0)
                EmpData = .ReturnDataTable()
            End With
            ' A load that returns no table gives False. An exception is traced and also gives
            ' False, with EmpData cleared, so callers must check the result before using EmpData.
            If EmpData IsNot Nothing Then
                aFlag = True
            End If
        Catch Ex As Exception
            EmpData = Nothing
            System.Diagnostics.Trace.TraceError(Ex.ToString())
        End Try
        Return aFlag
    End Function

    ''' <summary>
    ''' Unlike EmpLoad, an exception here is swallowed without tracing and EmpData keeps its
    ''' previous table, while the result is still False.
    ''' </summary>
    Public Function EmpExcel() As Boolean
        Dim aFlag As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkEmp_Imp"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)
                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
                .SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
                EmpData = .ReturnDataTable()
            End With
            If EmpData IsNot Nothing Then
                aFlag = True
            End If
        Catch Ex As Exception
        End Try
        Return aFlag
    End Function

    ''' <summary>
    ''' Needs EmpData loaded first. The row is added to the table at once, so it is already in Added
    ''' state when EmpSave runs.
    ''' </summary>
    Public Function EmpNew() As DataRow
        Dim aRow As DataRow = EmpData.NewRow()
        JS_FixNull(aRow)
        EmpData.Rows.Add(aRow)
        Return aRow
    End Function

    Public Function EmpSave() As Boolean
        ' Same row preparation as the capacity save: unchanged rows are marked Added so every row
        ' still present is sent, and deleted rows are left untouched.
        For Each aRow As DataRow In EmpData.Rows
            If aRow.RowState = DataRowState.Deleted Then
            Else
                If aRow.RowState = DataRowState.Unchanged Then
                    aRow.SetAdded()
                End If
                aRow.EndEdit()
            End If
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyZHtmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@ProdLineID", SqlDbType.VarChar, 10, "ProdLineID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@KindID", SqlDbType.VarChar, 5, "KindID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@SalaHour", SqlDbType.Decimal, 18, "SalaHour")
            Return .TableSave(EmpData)
        End With
    End Function

End Class
