' Loads, deletes and saves the coating work rows of one daily work record through the same
' JS_Common.JS_SVR command object. ItemLoad, ItemDel and CoatedSave all key on the session, master
' row, model, production line, machine and sub-shift read from WorkEmp.Daily, so that object must
' be filled before any call. ItemLoad fills ItemData, and ItemSave later writes it back row by row
' through a separate procedure. Each method resets the command type, text and parameters before it
' runs.
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class YP_clsDailyWorkCoated
    Public Property ItemData As DataTable
    Public Property WorkEmp As YP_clsDailyWorkEmp
    Public Property MenuID As String

    Sub New()
        ' WorkEmp is created here so the methods can reach WorkEmp.Daily without first checking
        ' WorkEmp. MenuID stays Nothing until a caller sets it.
        WorkEmp = New YP_clsDailyWorkEmp
    End Sub

    ''' <summary>
    ''' Returns False when the call throws or gives no table; an exception is traced and clears
    ''' ItemData.
    ''' </summary>
    Public Function ItemLoad() As Boolean
        Dim IsOK As Boolean = False
        Try
            With JS_Common.JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "YP_spDailyWorkCoated_Load"
                ' Clears any parameters an earlier call left on the command object, so they are
                ' not sent again with this one.
                .SqlParaClear()

                .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
                .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
                .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
                .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
                .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
                .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)

                ItemData = .ReturnDataTable()
            End With

            If Not ItemData Is Nothing Then IsOK = True
        Catch ex As Exception
            ItemData = Nothing
            System.Diagnostics.Trace.TraceError(ex.ToString())
        End Try

        Return IsOK
    End Function

    ''' <summary>
    ''' There is no Try block here, so unlike ItemLoad a server exception reaches the caller. The
    ''' Boolean comes straight from ExecNonTrans.
    ''' </summary>
    Public Function ItemDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkCoated_Del"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)

            Return .ExecNonTrans()
        End With
    End Function

    Public Function ItemSave() As Boolean
        Dim mRow As DataRow
        ' ItemData must already be loaded; if it is Nothing, this loop throws.
        For Each mRow In ItemData.Rows
            ' Deleted rows are left as they are. Unchanged rows are marked Added so they carry a
            ' change state like the edited rows. For example, rows in the states Unchanged,
            ' Modified and Deleted end as Added, Modified and Deleted.
            If mRow.RowState = DataRowState.Deleted Then
                Continue For
            ElseIf mRow.RowState = DataRowState.Unchanged Then
                mRow.SetAdded()
            End If

            ' Commits any pending cell edit, so the column-mapped parameters read the row's
            ' current values.
            mRow.EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyZCtmp_Save"
            .SqlParaClear()

            ' SessionID is one fixed value for every row. The parameters below give a type, a size
            ' and a source column, so each row supplies its own value from that column.
            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@RowID", SqlDbType.VarChar, 20, "RowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@MOfRowID", SqlDbType.VarChar, 20, "MOfRowID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@QtyUM1IV", SqlDbType.Decimal, 18, "QtyUM1IV")
            .SqlParaAdd("@QtyUM2IV", SqlDbType.Decimal, 18, "QtyUM2IV")
            .SqlParaAdd("@AdjQty1", SqlDbType.Decimal, 18, "AdjQty1")
            .SqlParaAdd("@AdjQty2", SqlDbType.Decimal, 18, "AdjQty2")
            .SqlParaAdd("@MinRun", SqlDbType.Int, 18, "MinRun")
            .SqlParaAdd("@MinStop", SqlDbType.Int, 18, "MinStop")
            .SqlParaAdd("@Speed", SqlDbType.Decimal, 18, "Speed")
            .SqlParaAdd("@AdjNote", SqlDbType.NVarChar, 250, "AdjNote")
            .SqlParaAdd("@Remark", SqlDbType.NVarChar, 250, "Remark")

            Return .TableSave(ItemData)
        End With
    End Function

    Public Function CoatedSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spDailyWorkCoated_Save"
            .SqlParaClear()

            .SqlParaAdd("@SessionID", WorkEmp.Daily.SessionID)
            .SqlParaAdd("@MRowID", WorkEmp.Daily.MRowID)
            .SqlParaAdd("@ModelID", WorkEmp.Daily.ModelID)
            .SqlParaAdd("@ProdLineID", WorkEmp.Daily.ProdLineID)
            .SqlParaAdd("@MachineID", WorkEmp.Daily.MachineID)
            .SqlParaAdd("@ShiftSub", WorkEmp.Daily.ShiftSub)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)

            Return .ExecNonTrans()
        End With
    End Function
End Class
