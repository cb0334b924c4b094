' Holds the weighing values for one weave record and saves them, together with fields from
' WeaveRow, through one stored procedure. The constructor resets everything to zero, an empty
' shift and IsPaused True, so an instance saves as paused unless a caller changes it. WeaveSave
' takes machine, employee, unit, wage and roll values from WeaveRow, and shift, weights, the third
' quantity and the pause flag from the properties. WeaveRow must be assigned before WeaveSave
' runs.
Imports Welvotro.Libs

Public Class SS_clsScaleWeave
    Public Property WeaveRow As DataRow

    Public Property ShiftSub As String
    Public Property IsPaused As Boolean
    Public Property KgGross As Decimal
    Public Property KgPack1 As Decimal
    Public Property KgPack2 As Decimal
    ''' <summary>
    ''' KgNet is sent as the caller sets it. Nothing here derives it from the other weights.
    ''' </summary>
    Public Property KgNet As Decimal
    Public Property QtyUM3 As Decimal

    Public Sub New()
        Call Reset()
    End Sub
    ''' <summary>
    ''' Private, and called only from the constructor.
    ''' </summary>
    Private Sub Reset()
        ShiftSub = ""
        KgGross = 0
        KgPack1 = 0
        KgPack2 = 0
        KgNet = 0
        QtyUM3 = 0
        IsPaused = True
    End Sub

    Public Function WeaveSave() As Boolean
        ' Ends any pending edit and marks the row unchanged before its values are read, so its
        ' table no longer shows it as modified.
        WeaveRow.AcceptChanges()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spWeaveSave_Save"
            .SqlParaClear()
            .SqlParaAdd("@RowID", WeaveRow("RowID"))
            .SqlParaAdd("@MRowID", WeaveRow("MRowID"))
            .SqlParaAdd("@MachineID", WeaveRow("MachineID"))
            ' The row columns are named EmpRow1ID through EmpRow4ID, while the parameters are
            ' Emp1RowID through Emp4RowID.
            .SqlParaAdd("@Emp1RowID", WeaveRow("EmpRow1ID"))
            .SqlParaAdd("@Emp2RowID", WeaveRow("EmpRow2ID"))
            .SqlParaAdd("@Emp3RowID", WeaveRow("EmpRow3ID"))
            .SqlParaAdd("@Emp4RowID", WeaveRow("EmpRow4ID"))
            .SqlParaAdd("@ViewI3ID", WeaveRow("ViewI3ID"))
            .SqlParaAdd("@ShiftSub", ShiftSub)
            .SqlParaAdd("@KgPack1", KgPack1)
            .SqlParaAdd("@KgPack2", KgPack2)
            .SqlParaAdd("@KgNet", KgNet)
            .SqlParaAdd("@QtyUM1EB", WeaveRow("QtyUM1EB"))
            .SqlParaAdd("@QtyUM2EB", WeaveRow("QtyUM2EB"))
            ' The first two quantities come from the row, but the third comes from the QtyUM3
            ' property.
            .SqlParaAdd("@QtyUM3EB", QtyUM3)
            .SqlParaAdd("@SalaQty1", WeaveRow("SalaQty1"))
            .SqlParaAdd("@SalaQty2", WeaveRow("SalaQty2"))
            .SqlParaAdd("@RollCount", WeaveRow("RollCount"))
            .SqlParaAdd("@IsPaused", IsPaused)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' A line not saved yet is written with the units and order line that the report shows.
            .SqlParaAdd("@UMID1", WeaveRow("UMID1"))
            .SqlParaAdd("@UMID2", WeaveRow("UMID2"))
            .SqlParaAdd("@MOfRowID", WeaveRow("MOfRowID"))
            ' Returns whatever ExecNonTrans reports.
            Return .ExecNonTrans
        End With
    End Function

End Class
