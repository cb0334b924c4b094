' Manages the package item rows of one daily work entry, keyed by the Daily fields and MenuID,
' which must be set before any call. ItemLoad fills ItemData, and TmpSave sends its rows to the
' ZPtmp save procedure under Daily's SessionID. ItemSave runs the package save procedure with only
' the key fields, creator and menu, so rows reach the server only through TmpSave, both under the
' same SessionID. ItemDel runs the delete procedure with the same keys and does not change
' ItemData.
Imports Welvotro.Libs

Public Class YP_clsDailyWorkPackage
    Public Property ItemData As DataTable
    Public Property Daily As YP_clsDailyList
    Public Property MenuID As String

    ''' <summary>
    ''' Each instance starts with its own Daily object, which callers fill or replace before
    ''' loading.
    ''' </summary>
    Public Sub New()
        Daily = New YP_clsDailyList()
    End Sub

    ''' <summary>
    ''' Returns False when the procedure throws or yields no table; the exception is not passed on,
    ''' but traced, and ItemData is cleared.
    ''' </summary>
    Public Function ItemLoad() As Boolean
        Dim aFlag As Boolean = False
        Try
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkPackage_Load"
                .SqlParaClear()
                .SqlParaAdd("@SessionID", Daily.SessionID)
                .SqlParaAdd("@MRowID", Daily.MRowID)
                .SqlParaAdd("@ModelID", Daily.ModelID)
                .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
                .SqlParaAdd("@MachineID", Daily.MachineID)
                .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
                ItemData = .ReturnDataTable()
            End With
            If ItemData IsNot Nothing Then
                aFlag = True
            End If
        Catch Ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(Ex.ToString())
        End Try
        Return aFlag
    End Function


    ''' <summary>
    ''' Returns ExecNonTrans's result with no Try, so exceptions reach the caller. UserID and MenuID
    ''' are sent along with the key fields.
    ''' </summary>
    Public Function ItemDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkPackage_Del"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@ModelID", Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function


    ''' <summary>
    ''' Needs ItemData loaded. Unchanged rows become Added, and the other rows that are not deleted
    ''' keep their state after EndEdit, so every remaining row is sent; SetAdded would reject a row
    ''' in any other state.
    ''' </summary>
    Public Function TmpSave() As Boolean
        For Each aRow As DataRow In ItemData.Rows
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
            .SqlText = "YP_spDailyZPtmp_Save"
            .SqlParaClear()
            ' SessionID is one value for all rows. Each typed parameter names the ItemData column
            ' that feeds it: four slots each for employee, kind and step, plus the two notes as
            ' NVarChar of up to 250 characters.
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MOfRowID", SqlDbType.VarChar, 20, "MOfRowID")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@WorkHour", SqlDbType.Decimal, 18, "WorkHour")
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
            Return .TableSave(ItemData)
        End With
    End Function

    ''' <summary>
    ''' Sends no ItemData rows and leaves ItemData as it is. The result is ExecNonTrans's, and
    ''' exceptions are not caught here.
    ''' </summary>
    Public Function ItemSave() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkPackage_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Daily.SessionID)
            .SqlParaAdd("@MRowID", Daily.MRowID)
            .SqlParaAdd("@ModelID", Daily.ModelID)
            .SqlParaAdd("@ProdLineID", Daily.ProdLineID)
            .SqlParaAdd("@MachineID", Daily.MachineID)
            .SqlParaAdd("@ShiftSub", Daily.ShiftSub)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function

End Class
