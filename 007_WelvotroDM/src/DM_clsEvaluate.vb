' Runs a debt evaluation against the database through the shared JS_SVR object, with the public
' properties acting as criteria and document header values. EvaLoad or CleanLoad fills DetailData
' from stored procedures. DetailSave1 posts those detail rows tagged with SessionID, and
' DetailSave2 then sends the header with the same SessionID, which is the value both saves share.
' Each load replaces DetailData with a new table, discarding prior edits.
Imports Welvotro.FR.FR_MenuFR
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class DM_clsEvaluate

#Region "Declare variables"
    Public Property DetailData As DataTable = New DataTable
    Public Property SessionID As String
    Public Property BranchID As String
    Public Property DocumentID As String
    Public Property Date2 As Date
    Public Property Memo1 As String
    Public Property Memo2 As String
    Public Property DebtAcctID As String
    Public Property DebtObjID As String
    ''' <summary>
    ''' Currency and rate default to VND and 1; only EvaLoad sends them.
    ''' </summary>
    Public Property OrglID As String = "VND"
    Public Property OrglRate As Decimal = 1
    Public Property OffAcctID As String
    Public Property ProjID As String
    Public Property JobID As String
    Public Property CostID As String
    Public Property iData As Byte
#End Region

    Public Sub New()
        DetailData = New DataTable
    End Sub

#Region "Detail Function"
    '01
    ''' <summary>
    ''' Load dữ liệu Detail
    ''' </summary>
    Public Sub EvaLoad()

        ' Criteria are branch, date, debt account, debt object, currency with rate, and iData.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spEvaluate_Get1"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@DebtAcctID", DebtAcctID)
            .SqlParaAdd("@DebtObjID", DebtObjID)
            .SqlParaAdd("@OrglID", OrglID)
            .SqlParaAdd("@OrglRate", OrglRate)
            .SqlParaAdd("@iData", iData)
            DetailData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Same criteria as EvaLoad except that a caller-given base amount replaces currency and rate;
    ''' the result also replaces DetailData.
    ''' </summary>
    Public Sub CleanLoad(_BaseAmt As Decimal)

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spEvaluate_Get2"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@DebtAcctID", DebtAcctID)
            .SqlParaAdd("@DebtObjID", DebtObjID)
            .SqlParaAdd("@BaseAmt", _BaseAmt)
            .SqlParaAdd("@iData", iData)
            DetailData = .ReturnDataTable
        End With
    End Sub

    '02
    ''' <summary>
    ''' Lưu Detail theo kiểu đánh số
    ''' </summary>
    Public Function DetailSave1() As Boolean
        ' fix rowstate la added
        For i As Integer = 0 To DetailData.Rows.Count - 1
            ' SetAdded is only valid on Unchanged rows, so deleted rows are skipped and modified
            ' rows keep their state.
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If

            ' Freshly loaded rows are Unchanged, so they are marked Added to carry a pending state
            ' into TableSave.
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spEvaluate_Save1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Column-mapped parameters take their values from each row in turn during TableSave,
            ' while SessionID stays the same for every row.
            .SqlParaAdd("@DebtAcctID", SqlDbType.VarChar, 20, "DebtAcctID")
            .SqlParaAdd("@DebtObjID", SqlDbType.VarChar, 20, "DebtObjID")
            .SqlParaAdd("@DebtID", SqlDbType.VarChar, 20, "DebtID")
            .SqlParaAdd("@OrglAdj", SqlDbType.Decimal, 18, "OrglAdj")
            .SqlParaAdd("@BaseAdj", SqlDbType.Decimal, 18, "BaseAdj")

            DetailSave1 = .TableSave(DetailData)
        End With
    End Function

    ''' <summary>
    ''' Sends the header values with this login and SessionID; the result is the first returned
    ''' row's IsReturn flag, or False when no row comes back.
    ''' </summary>
    Public Function DetailSave2() As Boolean
        Dim dt As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spEvaluate_Save2"
            .SqlParaClear()
            .SqlParaAdd("@DocumentID", DocumentID)
            .SqlParaAdd("@DocumentDate", Date2)
            .SqlParaAdd("@Memo1", Memo1)
            .SqlParaAdd("@Memo2", Memo2)
            .SqlParaAdd("@ObjectID", DebtObjID)
            .SqlParaAdd("@BranchID", BranchID)
            .SqlParaAdd("@OffAcctID", OffAcctID)
            .SqlParaAdd("@ProjID", ProjID)
            .SqlParaAdd("@JobID", JobID)
            .SqlParaAdd("@CostID", CostID)
            .SqlParaAdd("@iData", iData)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@SessionID", SessionID)
            dt = .ReturnDataTable
        End With

        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            DetailSave2 = CBool(dt.Rows(0)("IsReturn"))
        Else
            DetailSave2 = False
        End If
    End Function

#End Region

End Class
