' Holds the settings for one transaction type: a list table whose first row carries
' transaction-wide switches, and a sub table with one row of limits per CodeID. DataLoad fills
' both tables for TransID and binds the list table to ListBind. The typed getters read from those
' tables and fall back to defaults when no data is found. ListSave and SubSave write the tables
' back row by row through JS_SVR.TableSave. The list getters need DataLoad to have run first,
' while the sub getters call it themselves when SubData is still empty.
Imports Welvotro.CL
Imports Welvotro.Libs
Public Class AP_clsFramework

    Property TransID As String
    ''' <summary>
    ''' Created up front so DataLoad can assign DataSource without a null check.
    ''' </summary>
    Private _ListBind As New BindingSource
    Property ListBind As BindingSource
        Get
            Return _ListBind
        End Get
        Set(ByVal value As BindingSource)
            _ListBind = value
        End Set
    End Property

    Private _ListData As DataTable
    Property ListData As DataTable
        Get
            Return _ListData
        End Get
        Set(ByVal value As DataTable)
            _ListData = value
        End Set
    End Property
    Private _SubData As DataTable
    Property SubData As DataTable
        Get
            Return _SubData
        End Get
        Set(ByVal value As DataTable)
            _SubData = value
        End Set
    End Property
    ''' <summary>
    ''' Both queries reuse the same JS_SVR settings. Only the text and parameters change between
    ''' them, so the command type set at the start also applies to the second call.
    ''' </summary>
    Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFrame2List_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData

            .SqlText = "AP_spFrame2Sub_Get"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            SubData = .ReturnDataTable
        End With
    End Sub
    ''' <summary>
    ''' SetAdded is only valid on Unchanged rows, which is why only those rows are converted, while
    ''' Modified rows keep their state and Deleted rows are skipped. The effect is that every row
    ''' that is not deleted counts as a change for TableSave, not just the edited ones.
    ''' </summary>
    Function ListSave() As Boolean
        For i As Integer = 0 To _ListData.Rows.Count - 1
            If _ListData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If _ListData.Rows(i).RowState = DataRowState.Unchanged Then _ListData.Rows(i).SetAdded()
            _ListData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFrame2List_Save"
            .SqlParaClear()
            ' The last argument of each call names the table column that the parameter is filled
            ' from for each row. @CreatorID is instead a single fixed value shared by all rows.
            .SqlParaAdd("@TransID", SqlDbType.VarChar, 5, "TransID")
            .SqlParaAdd("@tChangeQty", SqlDbType.TinyInt, 8, "tChangeQty")
            .SqlParaAdd("@tChangeUnit", SqlDbType.TinyInt, 8, "tChangeUnit")
            .SqlParaAdd("@tPerClosed", SqlDbType.TinyInt, 8, "tPerClosed")
            .SqlParaAdd("@tClosedSO", SqlDbType.TinyInt, 8, "tClosedSO")
            .SqlParaAdd("@cFarDueDebt", SqlDbType.TinyInt, 8, "cFarDueDebt")
            .SqlParaAdd("@vPrintMenu", SqlDbType.TinyInt, 8, "vPrintMenu")
            .SqlParaAdd("@vPrintStatus", SqlDbType.TinyInt, 8, "vPrintStatus")
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .TableSave(_ListData)
        End With
    End Function
    ''' <summary>
    ''' Uses the same row-state preparation as ListSave. The parameters map onto the per-CodeID
    ''' columns that the getters below read.
    ''' </summary>
    Function SubSave() As Boolean
        For i As Integer = 0 To _SubData.Rows.Count - 1
            If _SubData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If _SubData.Rows(i).RowState = DataRowState.Unchanged Then _SubData.Rows(i).SetAdded()
            _SubData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spFrame2Sub_Save"
            .SqlParaClear()
            .SqlParaAdd("@CodeID", SqlDbType.VarChar, 5, "CodeID")
            .SqlParaAdd("@TransID", SqlDbType.VarChar, 5, "TransID")
            .SqlParaAdd("@IsDisable", SqlDbType.Bit, 2, "IsDisable")
            .SqlParaAdd("@fQtyLess", SqlDbType.Decimal, 18, "fQtyLess")
            .SqlParaAdd("@fQtyMore", SqlDbType.Decimal, 18, "fQtyMore")
            .SqlParaAdd("@fMarginPlus", SqlDbType.TinyInt, 8, "fMarginPlus")
            .SqlParaAdd("@fChangeItem", SqlDbType.TinyInt, 8, "fChangeItem")
            .SqlParaAdd("@fChangeUnit", SqlDbType.TinyInt, 8, "fChangeUnit")
            .SqlParaAdd("@fFarDevDate", SqlDbType.Int, 8, "fFarDevDate")
            .SqlParaAdd("@fFarDeadDate", SqlDbType.Int, 8, "fFarDeadDate")
            Return .TableSave(_SubData)
        End With
    End Function

#Region "Thuộc tính"

    ''' <summary>
    ''' These getters read only the first row of the list table and return 0 when it is empty. A
    ''' DataLoad must precede them, because _ListData starts as Nothing.
    ''' </summary>
    Function tChangeQty() As Byte
        If _ListData.Rows.Count < 1 Then Return 0
        Return _ListData.Rows(0).Item("tChangeQty")
    End Function
    Function tChangeUnit() As Byte
        If _ListData.Rows.Count < 1 Then Return 0
        Return _ListData.Rows(0).Item("tChangeUnit")
    End Function
    Function tPerClosed() As Byte
        If _ListData.Rows.Count < 1 Then Return 0
        Return _ListData.Rows(0).Item("tPerClosed")
    End Function
    Function tClosedSO() As Byte
        If _ListData.Rows.Count < 1 Then Return 0
        Return _ListData.Rows(0).Item("tClosedSO")
    End Function
    ''' <summary>
    ''' Clamped to the range 1 to 2, with 2 when there are no rows. For example, a stored 0 becomes
    ''' 1 and a stored 5 becomes 2.
    ''' </summary>
    Function cFarDueDebt() As Byte
        If _ListData.Rows.Count < 1 Then Return 2
        Dim _value As Byte = _ListData.Rows(0).Item("cFarDueDebt")
        If _value < 1 Then _value = 1
        If _value > 2 Then _value = 2
        Return _value
    End Function
    ''' <summary>
    ''' Clamped to the range 1 to 2, with 1 when there are no rows.
    ''' </summary>
    Function vPrintMenu() As Byte
        If _ListData.Rows.Count < 1 Then Return 1
        Dim _value As Byte = _ListData.Rows(0).Item("vPrintMenu")
        If _value < 1 Then _value = 1
        If _value > 2 Then _value = 2
        Return _value
    End Function
    ''' <summary>
    ''' Clamped to the range 1 to 3, with 1 when there are no rows. For example, a stored 7 becomes
    ''' 3.
    ''' </summary>
    Function vPrintStatus() As Byte
        If _ListData.Rows.Count < 1 Then Return 1
        Dim _value As Byte = _ListData.Rows(0).Item("vPrintStatus")
        If _value < 1 Then _value = 1
        If _value > 3 Then _value = 3
        Return _value
    End Function
#End Region

#Region "Main Sub Code"

    ''' <summary>
    ''' Loads the data on first use. CodeID is matched ignoring case under the current culture, so
    ''' "ab1" finds "AB1". Only the first match is returned, and Nothing is returned when none
    ''' matches.
    ''' </summary>
    Function Subrow_Get(ByVal CodeID As String) As DataRow
        If SubData Is Nothing Then DataLoad()
        Dim mySel = From row In SubData
                    Where row.Field(Of String)("CodeID").Equals(CodeID, StringComparison.CurrentCultureIgnoreCase)
                    Select row
        Dim myTable = JS_Data.JS_Linq2Table(mySel, SubData)
        If myTable.Rows.Count < 1 Then Return Nothing Else Return myTable.Rows(0)
    End Function
    ''' <summary>
    ''' Returns Nothing for an unknown CodeID, and each getter below turns that into its own
    ''' default.
    ''' </summary>
    Private Function Subvalue_Get(ByVal CodeID As String, ByVal colName As String) As Object
        Dim myrow = Subrow_Get(CodeID)
        If myrow Is Nothing Then Return Nothing
        Return myrow(colName)
    End Function
    ''' <summary>
    ''' An unknown CodeID counts as not disabled.
    ''' </summary>
    Function IsDisable(ByVal CodeID As String) As Boolean
        Dim _value = Subvalue_Get(CodeID, "IsDisable")
        If _value Is Nothing Then Return False
        Return _value
    End Function
    ''' <summary>
    ''' -1, rather than 0, marks "no row for this code", so it can be told apart from a stored zero
    ''' limit. fQtyMore uses the same default.
    ''' </summary>
    Function fQtyLess(ByVal CodeID As String) As Decimal
        Dim _value = Subvalue_Get(CodeID, "fQtyLess")
        If _value Is Nothing Then Return -1
        Return _value
    End Function
    Function fQtyMore(ByVal CodeID As String) As Decimal
        Dim _value = Subvalue_Get(CodeID, "fQtyMore")
        If _value Is Nothing Then Return -1
        Return _value
    End Function
    ''' <summary>
    ''' The remaining getters default to 0 for an unknown CodeID.
    ''' </summary>
    Function fMarginPlus(ByVal CodeID As String) As Byte
        Dim _value = Subvalue_Get(CodeID, "fMarginPlus")
        If _value Is Nothing Then Return 0
        Return _value
    End Function
    Function fChangeItem(ByVal CodeID As String) As Byte
        Dim _value = Subvalue_Get(CodeID, "fChangeItem")
        If _value Is Nothing Then Return 0
        Return _value
    End Function
    Function fChangeUnit(ByVal CodeID As String) As Byte
        Dim _value = Subvalue_Get(CodeID, "fChangeUnit")
        If _value Is Nothing Then Return 0
        Return _value
    End Function
    Function fFarDevDate(ByVal CodeID As String) As Integer
        Dim _value = Subvalue_Get(CodeID, "fFarDevDate")
        If _value Is Nothing Then Return 0
        Return _value
    End Function
    Function fFarDeadDate(ByVal CodeID As String) As Integer
        Dim _value = Subvalue_Get(CodeID, "fFarDeadDate")
        If _value Is Nothing Then Return 0
        Return _value
    End Function

#End Region


End Class
