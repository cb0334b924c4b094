' Holds one user's setup: department, machine category and production line id lists, a
' work-quantity flag and a locked date. DataGet reads this setup from the server and DataSave
' writes it back. ListLoad and ListSave handle the setup of all users as a single table. The three
' filter methods turn the semicolon-separated id lists into DevExpress InOperator criteria.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports DevExpress.Data.Filtering

Public Class YP_clsSetup
    ''' <summary>
    ''' Both defaults are taken when the object is created, so UserID is the login at that moment
    ''' and LockedDate is that day.
    ''' </summary>
    Public Property UserID As String = JS_Common.JS_LoginID
    Public Property DepartID As String = ""
    Public Property MacCateID As String = ""
    Public Property ProdLineID As String = ""

    Public Property IsWorkQty As Boolean = False
    Public Property LockedDate As Date = Today

    Public Property ListData As DataTable

    Public Sub DataGet()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spSetup_Get"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)

            Dim cDat As DataTable = .ReturnDataTable
            ' The procedure must return at least one row, or this line throws. A DBNull value in
            ' the fields below fails its implicit conversion.
            Dim cRow As DataRow = cDat.Rows(0)

            DepartID = cRow("DepartID")
            MacCateID = cRow("MacCateID")
            ProdLineID = cRow("ProdLineID")
            IsWorkQty = cRow("IsWorkQty")
            LockedDate = cRow("LockedDate")
        End With
    End Sub
    Public Sub ListLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spSetup_Load"
            .SqlParaClear()

            ListData = .ReturnDataTable
        End With
    End Sub

    Public Function ListSave() As Boolean
        Dim mRow As DataRow
        ' Ends pending edits so TableSave sends each row's current values, matched to the
        ' parameters by column name.
        For Each mRow In ListData.Rows
            mRow.EndEdit()
        Next

        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spSetup_Save"
            .SqlParaClear()

            .SqlParaAdd("@UserID", SqlDbType.VarChar, 20, "UserID")
            .SqlParaAdd("@DepartID", SqlDbType.VarChar, 20, "DepartID")
            .SqlParaAdd("@MacCateID", SqlDbType.VarChar, 20, "MacCateID")
            .SqlParaAdd("@ProdLineID", SqlDbType.VarChar, 20, "ProdLineID")
            .SqlParaAdd("@IsWorkQty", SqlDbType.Bit, 8, "IsWorkQty")
            .SqlParaAdd("@LockedDate", SqlDbType.Date, 8, "LockedDate")

            Return .TableSave(ListData)
        End With
    End Function

    Public Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "YP_spSetup_Save"
            .SqlParaClear()

            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@DepartID", DepartID)
            .SqlParaAdd("@MacCateID", MacCateID)
            .SqlParaAdd("@ProdLineID", ProdLineID)
            .SqlParaAdd("@IsWorkQty", IsWorkQty)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' For DepartID "A;B" this returns ObjectID In ('A','B'), matched on the ObjectID field. An
    ''' empty string returns Nothing, meaning no filter, and a trailing semicolon as in "A;" adds an
    ''' empty id.
    ''' </summary>
    Public Function DepartFilter() As CriteriaOperator
        If DepartID.Equals("") Then Return Nothing

        Dim m() As String = DepartID.Split(";"c)
        Dim flt As New InOperator("ObjectID", m)

        Return flt
    End Function

    ''' <summary>
    ''' Follows the same rule as DepartFilter, applied to MacCateID and matched against the
    ''' MacCateID field.
    ''' </summary>
    Public Function MacCateFilter() As CriteriaOperator
        If MacCateID.Equals("") Then Return Nothing

        Dim m() As String = MacCateID.Split(";"c)
        Dim flt As New InOperator("MacCateID", m)

        Return flt
    End Function

    ''' <summary>
    ''' Follows the same rule as DepartFilter, applied to ProdLineID and matched against the
    ''' ProdLineID field.
    ''' </summary>
    Public Function ProdLineFilter() As CriteriaOperator
        If ProdLineID.Equals("") Then Return Nothing

        Dim m() As String = ProdLineID.Split(";"c)
        Dim flt As New InOperator("ProdLineID", m)

        Return flt
    End Function
End Class
