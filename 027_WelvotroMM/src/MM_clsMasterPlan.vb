' Loads schedule, plan, model and order data for the item row held in GanttRow, and saves plan
' quantities over a date range through stored procedures on the shared JS_Common.JS_Svr object.
' GanttRow has to be set before any load or save, since each one reads its IDs from it; PlanDate1,
' PlanDate2 and QtyUM1 shape the plan query. PlanLoad fills PlanData. TmpSave2 then walks
' PlanDate1 to PlanDate2 and calls TmpSave1 once for each day whose column exists in PlanData, all
' under SessionID. PlanSave then sends the same SessionID and range to the final save.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports SV = Welvotro.SS
Imports Welvotro.Svr

Public Class MM_clsMasterPlan
    Public Property SessionID As String
    Public Property GanttRow As DataRow

    Public Property QtyUM1 As Decimal
    Public Property PlanDate1 As DateTime
    Public Property PlanDate2 As DateTime

    'Sche
    Public Property ScheData As DataTable
    Public Property ScheBind As New BindingSource

    'Plan
    Public Property PlanData As DataTable
    Public Property PlanBind As New BindingSource
    Public Property ModData As DataTable
    Public Property SOData As DataTable

    ''' <summary>
    ''' The defaults make the range a single day, today to today, with zero quantity and an empty
    ''' SessionID; callers set these before PlanLoad or TmpSave2.
    ''' </summary>
    Public Sub New()
        PlanDate1 = Today()
        PlanDate2 = Today()
        QtyUM1 = 0

        SessionID = ""
    End Sub

#Region "Sche"
    Public Sub ScheGet()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterSche_Get"
            .SqlParaClear()
            ' All three IDs are read from GanttRow, so it must hold MPMRowID, SODRowID and
            ' ViewI3ID columns; the same three values are sent by PlanLoad, PlanSave and TmpSave1.
            .SqlParaAdd("@MPMRowID", GanttRow("MPMRowID"))
            .SqlParaAdd("@SODRowID", GanttRow("SODRowID"))
            .SqlParaAdd("@ViewI3ID", GanttRow("ViewI3ID"))

            ScheData = .ReturnDataTable
            ScheBind.DataSource = ScheData
        End With
    End Sub
#End Region

#Region "Plan"
    Public Sub PlanLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterPlan_Prod"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            .SqlParaAdd("@MPMRowID", GanttRow("MPMRowID"))
            .SqlParaAdd("@SODRowID", GanttRow("SODRowID"))
            .SqlParaAdd("@ViewI3ID", GanttRow("ViewI3ID"))
            .SqlParaAdd("@PlanDate1", PlanDate1)
            .SqlParaAdd("@PlanDate2", PlanDate2)

            ' QtyUM1 goes only to this load; PlanSave sends the range but no quantity.
            .SqlParaAdd("@QtyUM1", QtyUM1)

            PlanData = .ReturnDataTable
            PlanBind.DataSource = PlanData
        End With
    End Sub

    Public Function PlanSave() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterPlan_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            .SqlParaAdd("@MPMRowID", GanttRow("MPMRowID"))
            .SqlParaAdd("@SODRowID", GanttRow("SODRowID"))
            .SqlParaAdd("@ViewI3ID", GanttRow("ViewI3ID"))
            .SqlParaAdd("@PlanDate1", PlanDate1)
            .SqlParaAdd("@PlanDate2", PlanDate2)

            Return .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Stops at the first day whose save fails and returns False, leaving earlier days already
    ''' saved. If PlanDate1 is after PlanDate2, nothing is saved and it returns True.
    ''' </summary>
    Public Function TmpSave2() As Boolean
        Dim bOK As Boolean
        Dim lDate As Date
        Dim dColumn As String

        bOK = True

        ' AcceptChanges removes deleted rows and sets the rest to Unchanged, so the loop below
        ' then marks every remaining row Modified for the table save.
        PlanData.AcceptChanges()

        For Each dr As DataRow In PlanData.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For

            If dr.RowState = DataRowState.Unchanged Then
                dr.SetModified()
            End If
            dr.EndEdit()
        Next

        lDate = PlanDate1
        dColumn = ""

        ' Walks each day from PlanDate1 to PlanDate2 inclusive. If PlanDate2 is two days after
        ' PlanDate1, three dates are tried, and only those whose column name from JS_Date2Col
        ' exists in PlanData are saved.
        Do Until DateDiff(DateInterval.Day, lDate, Me.PlanDate2) < 0
            dColumn = JS_Date2Col(lDate)
            If PlanData.Columns.Contains(dColumn) Then
                ' Each day's save accepts the table's changes, so the rows are marked again for the next day.
                For Each dr As DataRow In PlanData.Rows
                    If dr.RowState = DataRowState.Unchanged Then dr.SetModified()
                Next
                ' Called once per matching day, with that day's column as the quantity source.
                If Not TmpSave1(dColumn, lDate) Then
                    bOK = False
                    Exit Do
                End If
            End If
            lDate = DateAdd(DateInterval.Day, 1, lDate)

            If DateDiff(DateInterval.Day, lDate, Me.PlanDate2) < 0 Then Exit Do
        Loop

        Return bOK
    End Function

    Public Function TmpSave1(ByVal dateCol As String, ByVal dDate As Date) As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterZ3tmp_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)

            .SqlParaAdd("@MPMRowID", GanttRow("MPMRowID"))
            .SqlParaAdd("@SODRowID", GanttRow("SODRowID"))
            .SqlParaAdd("@ViewI3ID", GanttRow("ViewI3ID"))

            .SqlParaAdd("@ModelID", SqlDbType.VarChar, 20, "ModelID")
            .SqlParaAdd("@PlanDate", dDate)
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, dateCol)

            Return .TableSave(PlanData)
        End With
    End Function

    Public Sub Mode1Load()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterSche_Mod"
            .SqlParaClear()
            ' SessionID and MacCateID go as empty strings here, so only the item and the date
            ' range come from this object.
            .SqlParaAdd("@SessionID", "")
            .SqlParaAdd("@MacCateID", "")
            .SqlParaAdd("@ItemPlanID", GanttRow("ItemPlanID"))
            .SqlParaAdd("@PlanDate1", PlanDate1)
            .SqlParaAdd("@PlanDate2", PlanDate2)

            ModData = .ReturnDataTable
        End With
    End Sub

    Public Sub SOLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spMasterPlan_Order"
            .SqlParaClear()

            ' Only the order row ID is taken from GanttRow, and the returned rows replace SOData.
            .SqlParaAdd("@SODRowID", GanttRow("SODRowID"))

            SOData = .ReturnDataTable
        End With
    End Sub

#End Region
End Class
