' Runs one screen's header list and its per-day detail grid through stored procedures on the
' shared JS_SVR command object. ListLoad fills ListData and binds it to ListBind. ListAdd and
' ListCopy append a row and make it current, and ListSave sends that row and writes back the
' returned MRowID. Detail rows come from DetailLoad by MRowID, from an Excel import, or from
' Detail_Get by session, and DetailSave sends every row. Callers must set SessionID, MenuID and
' MRowID before the calls that send them, since each method clears JS_SVR's parameters and adds
' only its own.
Imports Welvotro.SVR
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class HT_clsItemHori
    Public Property SessionID As String
    Public Property MenuID As String
    Public Property MRowID As String
    Public Property iSave As Byte

    ''' <summary>
    ''' ListLoad replaces this table and rebinds ListBind to the new one, so controls bound through
    ''' ListBind follow each reload.
    ''' </summary>
    Public Property ListData As DataTable = New DataTable()
    Public Property ListBind As BindingSource = New BindingSource()
    ''' <summary>
    ''' Load, import and Get each replace this table, so a grid bound to the earlier table must be
    ''' rebound afterwards.
    ''' </summary>
    Public Property DetailData As DataTable = New DataTable()

#Region "With List"
    ''' <summary>
    ''' With IsTemp true only the current row is refreshed, from the first returned row, keyed on
    ''' MRowID. With IsTemp false the whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(ByVal where As String, ByVal IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHori_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", where)
            If IsTemp Then
                Dim tbTemp As DataTable = New DataTable()
                tbTemp = .ReturnDataTable()
                ' An empty or missing result leaves the current row as it was.
                If tbTemp IsNot Nothing AndAlso tbTemp.Rows.Count > 0 Then
                    JS_UpdateRow(tbTemp.Rows(0), ListPosition, "MRowID")
                End If
            Else
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal where As String)
        ListQuery(where, False)
    End Sub
    Public Sub ListEdit()
        Dim dr As DataRow = ListPosition()
        ' Single quotes are doubled because the key goes into the filter as a literal, e.g. O'1
        ' becomes 'O''1'.
        Dim sWhere As String = " WHERE (H.MRowID='" & dr("MRowID").ToString().Replace("'", "''") & "')"
        ListQuery(sWhere, True)
    End Sub
    ''' <summary>
    ''' MRowID starts blank; ListSave later stores the value returned by the save procedure.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim dr As DataRow = ListData.NewRow()
        With dr
            .Item("MRowID") = ""
            .Item("BranchID") = ""
            .Item("DepartID") = ""
            .Item("KindID") = "P1"
            .Item("Date1") = JS_Date1(JS_CurrentDate)
            .Item("Date2") = JS_Date2(JS_CurrentDate)
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("iApp") = 3
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr)
        ' MoveLast makes the new row current, so ListPosition, ListSave and bound controls act on
        ' it; ListRead then shows its defaults.
        ListBind.MoveLast()
        ListRead()
        Return dr
    End Function
    ''' <summary>
    ''' Reads the source row before MoveLast changes the current position, and copies every field
    ''' except MRowID and CreatorID.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim dr1 As DataRow = ListPosition()
        Dim dr2 As DataRow = ListData.NewRow()
        With dr2
            .Item("MRowID") = ""
            .Item("BranchID") = dr1("BranchID")
            .Item("DepartID") = dr1("DepartID")
            .Item("KindID") = dr1("KindID")
            .Item("Date1") = dr1("Date1")
            .Item("Date2") = dr1("Date2")
            .Item("Memo1") = dr1("Memo1")
            .Item("Memo2") = dr1("Memo2")
            .Item("iApp") = dr1("iApp")
            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(dr2)
        ListBind.MoveLast()
        ListRead()
        Return dr2
    End Function
    ''' <summary>
    ''' Uses the MRowID property rather than the current row, and does not remove the row from
    ''' ListData.
    ''' </summary>
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHori_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Sends the current row, but CreatorID always comes from the login. Values still held in bound
    ''' controls are not pushed first; ListWrite does that.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim tb As DataTable = New DataTable()
        Dim dr As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHori_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", dr("MRowID"))
            .SqlParaAdd("@BranchID", dr("BranchID"))
            .SqlParaAdd("@DepartID", dr("DepartID"))
            .SqlParaAdd("@KindID", dr("KindID"))
            .SqlParaAdd("@Date1", dr("Date1"))
            .SqlParaAdd("@Date2", dr("Date2"))
            .SqlParaAdd("@Memo1", dr("Memo1"))
            .SqlParaAdd("@Memo2", dr("Memo2"))
            .SqlParaAdd("@iApp", dr("iApp"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)
            tb = .ReturnDataTable()
        End With
        ' An empty result returns False and leaves MRowID unchanged; otherwise IsReturn from the
        ' first result row is the outcome.
        If tb.Rows.Count > 0 Then
            dr("MRowID") = tb.Rows(0)("MRowID")
            ListRead()
            Return CBool(tb.Rows(0)("IsReturn"))
        End If
        Return False
    End Function
    ''' <summary>
    ''' With no rows, a new detached row is returned so callers never get Nothing, but values
    ''' written to it stay out of ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListBind.Count <= 0 Then
            Return ListData.NewRow()
        End If
        Dim dr As DataRow = CType(ListBind.Current, DataRowView).Row
        ' AcceptChanges drops deleted rows and commits every pending change in the table. The
        ' recursive call then reads whatever row the binding now points to.
        If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            dr = ListPosition()
        End If
        Return dr
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit, then each Binding reads the data source into its control;
    ''' ListWrite does the reverse.
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each bind As Binding In ListBind.CurrencyManager.Bindings
            bind.WriteValue()
        Next
    End Sub
    Public Function ListCount() As Integer
        ' The initializer sets ListBind, but the property is settable, so Nothing is still
        ' guarded.
        If ListBind Is Nothing Then Return 0
        Return ListBind.Count
    End Function
    ''' <summary>
    ''' The report is shown only if the session's print procedure succeeds, and it uses MenuID as
    ''' its report ID.
    ''' </summary>
    Public Sub ListPrint()
        If Not RunSP() Then Exit Sub
        Dim para As JS_ParaFR = New JS_ParaFR()
        para.ReportID = MenuID
        FR_MenuFR.ReportShow(para)
    End Sub
    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_prtItemHori"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region

#Region "With Detail"
    Public Sub DetailLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHoriDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub
    'Excel顯示在grid，不能直接存資料庫，要按存檔鈕後執行
    Public Function DetailSave() As Boolean
        ' SetAdded throws unless a row is Unchanged, so deleted rows are skipped and only
        ' Unchanged rows are switched. Loaded rows therefore go out as additions just like new
        ' ones, while Modified rows stay Modified.
        For i As Integer = 0 To DetailData.Rows.Count - 1
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            End If
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHoriDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names a source column, so TableSave fills it from every row in turn.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 20, "EmpRowID")
            .SqlParaAdd("@MachineID", SqlDbType.VarChar, 20, "MachineID")
            .SqlParaAdd("@SeriesID", SqlDbType.VarChar, 25, "SeriesID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@StepID", SqlDbType.VarChar, 20, "StepID")
            .SqlParaAdd("@UMID", SqlDbType.VarChar, 10, "UMID")

            ' The 31 day columns are sent as decimals with size 18, matching Day01 to Day31 in
            ' DetailNew.
            .SqlParaAdd("@Day01", SqlDbType.Decimal, 18, "Day01")
            .SqlParaAdd("@Day02", SqlDbType.Decimal, 18, "Day02")
            .SqlParaAdd("@Day03", SqlDbType.Decimal, 18, "Day03")
            .SqlParaAdd("@Day04", SqlDbType.Decimal, 18, "Day04")
            .SqlParaAdd("@Day05", SqlDbType.Decimal, 18, "Day05")
            .SqlParaAdd("@Day06", SqlDbType.Decimal, 18, "Day06")
            .SqlParaAdd("@Day07", SqlDbType.Decimal, 18, "Day07")
            .SqlParaAdd("@Day08", SqlDbType.Decimal, 18, "Day08")
            .SqlParaAdd("@Day09", SqlDbType.Decimal, 18, "Day09")
            .SqlParaAdd("@Day10", SqlDbType.Decimal, 18, "Day10")
            .SqlParaAdd("@Day11", SqlDbType.Decimal, 18, "Day11")
            .SqlParaAdd("@Day12", SqlDbType.Decimal, 18, "Day12")
            .SqlParaAdd("@Day13", SqlDbType.Decimal, 18, "Day13")
            .SqlParaAdd("@Day14", SqlDbType.Decimal, 18, "Day14")
            .SqlParaAdd("@Day15", SqlDbType.Decimal, 18, "Day15")
            .SqlParaAdd("@Day16", SqlDbType.Decimal, 18, "Day16")
            .SqlParaAdd("@Day17", SqlDbType.Decimal, 18, "Day17")
            .SqlParaAdd("@Day18", SqlDbType.Decimal, 18, "Day18")
            .SqlParaAdd("@Day19", SqlDbType.Decimal, 18, "Day19")
            .SqlParaAdd("@Day20", SqlDbType.Decimal, 18, "Day20")
            .SqlParaAdd("@Day21", SqlDbType.Decimal, 18, "Day21")
            .SqlParaAdd("@Day22", SqlDbType.Decimal, 18, "Day22")
            .SqlParaAdd("@Day23", SqlDbType.Decimal, 18, "Day23")
            .SqlParaAdd("@Day24", SqlDbType.Decimal, 18, "Day24")
            .SqlParaAdd("@Day25", SqlDbType.Decimal, 18, "Day25")
            .SqlParaAdd("@Day26", SqlDbType.Decimal, 18, "Day26")
            .SqlParaAdd("@Day27", SqlDbType.Decimal, 18, "Day27")
            .SqlParaAdd("@Day28", SqlDbType.Decimal, 18, "Day28")
            .SqlParaAdd("@Day29", SqlDbType.Decimal, 18, "Day29")
            .SqlParaAdd("@Day30", SqlDbType.Decimal, 18, "Day30")
            .SqlParaAdd("@Day31", SqlDbType.Decimal, 18, "Day31")

            Return .TableSave(DetailData)
        End With
    End Function
    ''' <summary>
    ''' New rows start with blank keys and zero for every day. CheckText is set here but is not
    ''' among DetailSave's parameters.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim drv As DataRow = DetailData.NewRow()
        With drv
            .Item("EmpRowID") = ""
            .Item("MachineID") = ""
            .Item("SeriesID") = ""
            .Item("ItemID") = ""
            .Item("StepID") = ""
            .Item("UMID") = ""
            .Item("Day01") = 0
            .Item("Day02") = 0
            .Item("Day03") = 0
            .Item("Day04") = 0
            .Item("Day05") = 0
            .Item("Day06") = 0
            .Item("Day07") = 0
            .Item("Day08") = 0
            .Item("Day09") = 0
            .Item("Day10") = 0
            .Item("Day11") = 0
            .Item("Day12") = 0
            .Item("Day13") = 0
            .Item("Day14") = 0
            .Item("Day15") = 0
            .Item("Day16") = 0
            .Item("Day17") = 0
            .Item("Day18") = 0
            .Item("Day19") = 0
            .Item("Day20") = 0
            .Item("Day21") = 0
            .Item("Day22") = 0
            .Item("Day23") = 0
            .Item("Day24") = 0
            .Item("Day25") = 0
            .Item("Day26") = 0
            .Item("Day27") = 0
            .Item("Day28") = 0
            .Item("Day29") = 0
            .Item("Day30") = 0
            .Item("Day31") = 0
            .Item("CheckText") = ""
        End With
        DetailData.Rows.Add(drv)
        Return drv
    End Function
    ''' <summary>
    ''' Reads the imported rows for JS_OutputName into a new DetailData, which JS_FixNull then
    ''' processes. Nothing is saved until DetailSave runs.
    ''' </summary>
    Public Sub Detail_Excel()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHoriDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Get(ByVal IsItem As Boolean)
        ' Pushes control values into the current list row before the detail table is replaced,
        ' because this procedure reads by SessionID and IsItem rather than from the row.
        ListWrite()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HT_spItemHoriDetail_Get"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@IsItem", IsItem)
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub


#End Region

End Class
