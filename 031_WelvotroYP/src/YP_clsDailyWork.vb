' Three classes with the same shape each wrap one family of stored procedures, all run through the
' shared JS_SVR command object. Each object holds a WorkEmp whose Daily values (session, row,
' model, line, machine and shift keys) are read fresh on every call. ItemLoad fills ItemData from
' the server, ItemSave writes ItemData's rows back through TableSave, and ItemDel and the class's
' final save call send only the keys plus the login and MenuID. ItemData must hold a table before
' ItemSave runs, so callers load (or assign) it first. JS_SVR keeps one command text and one
' parameter list, so every method resets both before use and calls must not interleave.
Imports Welvotro.Libs
Imports Welvotro.SVR

#Region "Module → 生产工单 → 机组包膜投机"
''' <summary>
''' Keys are taken from WorkEmp.Daily at call time, so changing Daily between ItemLoad and ItemSave
''' sends different keys to each procedure.
''' </summary>
Public Class YP_clsDailyWorkMbrane
    ''' <summary>
    ''' Replaced by ItemLoad, and set to Nothing when ItemLoad fails; ItemSave loops over its rows,
    ''' so calling it while this is Nothing throws.
    ''' </summary>
    Public Property ItemData As DataTable
    ''' <summary>
    ''' Only Daily is used here; its six key values must be set before any of the server methods are
    ''' called.
    ''' </summary>
    Public Property WorkEmp As YP_clsDailyWorkEmp

    ''' <summary>
    ''' Sent only by ItemDel and MbraneSave; ItemLoad and ItemSave do not pass it.
    ''' </summary>
    Public Property MenuID As String
    '================================================================================
    Public Sub New()
        ' Built here so WorkEmp is never Nothing unless a caller assigns Nothing to it later.
        WorkEmp = New YP_clsDailyWorkEmp
    End Sub
    '================================================================================
    Public Function ItemLoad() As Boolean
        ' Any exception is traced and clears ItemData, so False means either a failed call or no
        ' table returned.
        ItemLoad = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkMbrane_Load"
                ' Drops parameters left on the shared JS_SVR by the previous call; without this
                ' they would be sent again with this procedure.
                .SqlParaClear()
                ' The same six key parameters, in the same order, are sent by ItemLoad, ItemDel
                ' and MbraneSave.
                .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
                .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
                .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
                .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
                ' The returned table replaces any earlier ItemData, including rows edited but not
                ' yet saved.
                ItemData = .ReturnDataTable()
            End With
            If ItemData IsNot Nothing Then ItemLoad = True
        Catch ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Function
    '================================================================================
    Public Function ItemDel() As Boolean
        ' No Try here: unlike ItemLoad, an exception from JS_SVR reaches the caller instead of
        ' becoming False.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkMbrane_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
            ' JS_LoginID is read from the shared login state, not from WorkEmp.
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' The Boolean comes straight from ExecNonTrans.
            Return .ExecNonTrans()
        End With
    End Function
    '================================================================================
    Public Function ItemSave() As Boolean
        '-- (1) 整理数据
        For Each dr As DataRow In ItemData.Rows
            ' Rows marked Deleted are left untouched; SetAdded would throw on them, since it
            ' accepts only Unchanged rows.
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            Else
                ' After this loop no live row is left Unchanged: e.g. 3 rows with 1 edited and 2
                ' untouched end as 1 Modified and 2 Added, so the save sees every remaining row as
                ' a change.
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                ' Commits any edit still pending from BeginEdit, so the proposed values become
                ' current before the save reads the rows.
                dr.EndEdit()
            End If
        Next
        '-- (2) 保存in3 
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Row data goes to a different procedure from the key-only Load, Del and Save calls of
            ' this class.
            .SqlText = "YP_spDailyZMtmp_Save"
            .SqlParaClear()
            ' @SessionID carries one fixed value for the whole table, while the parameters below
            ' name an ItemData column instead of a value.
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            ' These overloads take type, size and a column name; ItemData must have columns named
            ' exactly like the last argument.
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MOfRowID", SqlDbType.VarChar, 20, "MOfRowID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            ' The Decimal quantities are declared with size 18 and no scale argument in this call.
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            ' No Try: an exception from TableSave reaches the caller, and its Boolean is returned
            ' as is.
            Return .TableSave(ItemData)
        End With
    End Function
    '================================================================================
    Public Function MbraneSave() As Boolean
        '-- (1) 保存
        With JS_SVR
            ' Sends only the keys plus @CreatorID and @MenuID, not ItemData; nothing here requires
            ' ItemSave to have run first.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkMbrane_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    '================================================================================
End Class


''' <summary>
''' Same load, delete, row save and key save sequence as the class above, against its own procedures
''' and with three extra row columns.
''' </summary>
Public Class YP_clsDailyWorkFlexo
    ''' <summary>
    ''' Filled by ItemLoad and read by ItemSave; Nothing after a failed load, which makes ItemSave
    ''' throw.
    ''' </summary>
    Public Property ItemData As DataTable
    Public Property WorkEmp As YP_clsDailyWorkEmp

    Public Property MenuID As String
    '================================================================================
    Public Sub New()
        ' WorkEmp exists from construction, so Daily can be set before the first call.
        WorkEmp = New YP_clsDailyWorkEmp
    End Sub
    '================================================================================
    Public Function ItemLoad() As Boolean
        ' As in the wrapping class, an exception is traced, clears ItemData and returns False.
        ItemLoad = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkFlexo_Load"
                ' Clears parameters left on the shared JS_SVR by whatever ran before.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
                .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
                .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
                .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
                ' Replaces ItemData, discarding any unsaved edits in the previous table.
                ItemData = .ReturnDataTable()
            End With
            If ItemData IsNot Nothing Then ItemLoad = True
        Catch ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Function
    '================================================================================
    Public Function ItemDel() As Boolean
        ' Exceptions are not caught here; the caller sees them instead of False.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkFlexo_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    '================================================================================
    Public Function ItemSave() As Boolean
        '-- (1) 整理数据
        For Each dr As DataRow In ItemData.Rows
            ' Deleted rows are skipped because SetAdded accepts only Unchanged rows.
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            Else
                ' Untouched rows become Added and edited rows keep Modified, so every remaining
                ' row is sent to the save.
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                dr.EndEdit()
            End If
        Next
        '-- (2) 保存入库信息
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Besides the columns shared with the first class, this save also binds MinRun,
            ' MinStop and Speed.
            .SqlText = "YP_spDailyZFtmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MOfRowID", SqlDbType.VarChar, 20, "MOfRowID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            ' MinRun and MinStop are bound as Int while Speed is Decimal; ItemData needs all three
            ' columns.
            .SqlParaAdd("@MinRun", SqlDbType.Int, 18, "MinRun")
            .SqlParaAdd("@MinStop", SqlDbType.Int, 18, "MinStop")
            .SqlParaAdd("@Speed", SqlDbType.Decimal, 18, "Speed")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            ' Returns TableSave's Boolean; an exception reaches the caller.
            Return .TableSave(ItemData)
        End With
    End Function
    '================================================================================
    Public Function FlexoSave() As Boolean
        '-- (1) 保存
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Key-only save with the creator and menu; ItemData is not sent.
            .SqlText = "YP_spDailyWorkFlexo_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    '================================================================================
End Class

''' <summary>
''' Same pattern again, with its own procedures and a ViewI3ID column where the other two classes
''' use MOfRowID.
''' </summary>
Public Class YP_clsDailyWorkRecycle
    ''' <summary>
    ''' Loaded by ItemLoad; must not be Nothing when ItemSave runs.
    ''' </summary>
    Public Property ItemData As DataTable
    Public Property WorkEmp As YP_clsDailyWorkEmp

    Public Property MenuID As String
    '================================================================================
    Public Sub New()
        ' Created up front so its Daily keys can be filled before loading.
        WorkEmp = New YP_clsDailyWorkEmp
    End Sub
    '================================================================================
    Public Function ItemLoad() As Boolean
        ' An exception is traced, clears ItemData and returns False.
        ItemLoad = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkRecycle_Load"
                ' Resets the shared parameter list before the six keys are added.
                .SqlParaClear()
                .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
                .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
                .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
                .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
                ' Overwrites ItemData with the fresh table.
                ItemData = .ReturnDataTable()
            End With
            If ItemData IsNot Nothing Then ItemLoad = True
        Catch ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try
    End Function
    '================================================================================
    Public Function ItemDel() As Boolean
        ' No exception handling: failures propagate rather than return False.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkRecycle_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    '================================================================================
    Public Function ItemSave() As Boolean
        '-- (1) 整理数据
        For Each dr As DataRow In ItemData.Rows
            ' Deleted rows keep their state; calling SetAdded on them would throw.
            If dr.RowState = DataRowState.Deleted Then
                Continue For
            Else
                ' Unchanged rows become Added so the save sends every remaining row, not only
                ' edited ones.
                If dr.RowState = DataRowState.Unchanged Then dr.SetAdded()
                dr.EndEdit()
            End If
        Next
        '-- (2) 保存入库信息
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Row save for this class, keyed by session and bound to ItemData columns.
            .SqlText = "YP_spDailyZRtmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            ' ItemData here must have a ViewI3ID column; there is no MOfRowID parameter.
            .SqlParaAdd("@ViewI3ID", SqlDbType.VarChar, 20, "ViewI3ID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")
            ' Returns TableSave's result directly.
            Return .TableSave(ItemData)
        End With
    End Function
    '================================================================================
    Public Function RecycleSave() As Boolean
        '-- (1) 保存
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Sends the keys plus creator and menu only; ItemData is not part of this call.
            .SqlText = "YP_spDailyWorkRecycle_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' Returns ExecNonTrans's Boolean; an exception reaches the caller.
            Return .ExecNonTrans()
        End With
    End Function
    '================================================================================
End Class
#End Region
