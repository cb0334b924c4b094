Public Class JS_clsTrans
    ''' <summary>
    ''' Control ID (PK)
    ''' </summary>
    Public Property TransID As String = ""
    ''' <summary>
    ''' Control ID (PK)
    ''' </summary>
    Public Property CodeID As String = ""
    ''' <summary>
    ''' Count of Data (0: Not delete row, 1:Delete)
    ''' </summary>
    Public Property iData As Byte = 1
    ''' <summary>
    ''' iAuto (1: auto, 0: not auto)
    ''' </summary>
    Public Property IsAuto As Boolean = True
    ''' <summary>
    ''' (True: Application with user trans, False: SQL)
    ''' </summary>
    Public Property IsApp As Boolean = True
    ''' <summary>
    ''' Show Msg (1: Yes,0: No)
    ''' </summary>
    Public Property iMsg As Byte = 255
    ''' <summary>iMsg = 1: the entry message is shown after a save.</summary>
    Public ReadOnly Property IsMsg As Boolean
        Get
            Return iMsg = 1
        End Get
    End Property
    ''' <summary>The exchange rate of the document's currency that screens set with the debtor (1 = local).</summary>
    Public Property FCYRate As Decimal = 1
    ''' <summary>
    ''' Type Data Load (Default combo box)
    ''' </summary>
    Public Property iLoad As Byte = 0
    ''' <summary>
    ''' Type child Data Load (Default combo box)
    ''' </summary>
    Public Property iInherit As Byte = 0
    ''' <summary>
    ''' Set Data Table
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Sub New()

    End Sub
    ''' <summary>
    ''' MemberwiseClone gives a shallow copy, so the clone shares the same ListData table and
    ''' ListBind source with this object.
    ''' </summary>
    Public ReadOnly Property Clone As JS_clsTrans
        Get
            Return Me.MemberwiseClone
        End Get
    End Property
    Public Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransSetup_Load"
            .SqlParaClear()
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            ' ListData is replaced by a new table, so ListBind must be pointed at it again or
            ' bound controls keep showing the old rows.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub
    Public Sub DataGet(ByVal id As String)
        TransID = id
        Dim getData As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransSetup_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            getData = .ReturnDataTable
        End With
        ' When the procedure returns no row, only TransID changes and the other properties keep
        ' their earlier values.
        If getData IsNot Nothing AndAlso getData.Rows.Count > 0 Then
            TransID = getData.Rows(0)("TransID")
            CodeID = getData.Rows(0)("CodeID")
            iData = getData.Rows(0)("iData")
            IsAuto = getData.Rows(0)("IsAuto")
            IsApp = getData.Rows(0)("IsApp")
            iMsg = getData.Rows(0)("iMsg")
            iLoad = getData.Rows(0)("iLoad")
            iInherit = getData.Rows(0)("iInherit")
        End If
    End Sub
    Public Function DataSave() As Boolean
        ' Unchanged rows are marked Added so the whole table goes to the save procedure, not just
        ' edited rows. Deleted rows keep their state and are passed on as deletions.
        Dim cnt As Integer = ListData.Rows.Count - 1
        For i As Integer = 0 To cnt
            If ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ListData.Rows(i).RowState = DataRowState.Unchanged Then ListData.Rows(i).SetAdded()
            ListData.Rows(i).EndEdit()
        Next
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spTransSetup_Save"
            .SqlParaClear()
            ' The last argument is the ListData column each parameter takes its value from, row by
            ' row.
            .SqlParaAdd("@TransID", SqlDbType.VarChar, 5, "TransID")
            .SqlParaAdd("@CodeID", SqlDbType.VarChar, 3, "CodeID")
            .SqlParaAdd("@iData", SqlDbType.TinyInt, 2, "iData")
            .SqlParaAdd("@IsAuto", SqlDbType.Bit, 2, "IsAuto")
            .SqlParaAdd("@IsApp", SqlDbType.Bit, 2, "IsApp")
            .SqlParaAdd("@iMsg", SqlDbType.TinyInt, 2, "iMsg")
            .SqlParaAdd("@iLoad", SqlDbType.TinyInt, 10, "iLoad")
            .SqlParaAdd("@iInherit", SqlDbType.TinyInt, 10, "iInherit")
            ' AutoText is not a property of this class, so its value can only come from a ListData
            ' column of that name.
            .SqlParaAdd("@AutoText", SqlDbType.VarChar, 50, "AutoText")
            Return .TableSave(ListData)
        End With
    End Function
End Class
