''' <summary>
''' Manages the stored columns of one grid: GridList names the grid, GridColu holds the column being
''' edited, and ListColu with ListBind hold the loaded column list for binding. Every database call
''' goes through the shared JS_Common.JS_SVR object, setting command type and text, calling
''' SqlParaClear and then adding its own parameters, so calls must not interleave on that object.
''' DataLoad must run before ListPosition can return loaded rows, and GridList.GridID plus the
''' needed GridColu fields must be set before any save, delete or check.
''' </summary>
Public Class AP_clsGridEditor
    Public Property GridList As AP_clsGridList
    Public Property GridColu As AP_clsGridColu
    Public Property ListColu As DataTable
    Public Property ListBind As BindingSource

    Public Sub New()
        GridList = New AP_clsGridList
        GridColu = New AP_clsGridColu
        ListColu = New DataTable
        ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Loads the column rows stored for GridList.GridID and points ListBind at the returned table,
    ''' so controls bound to ListBind show the new list.
    ''' </summary>
    Public Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridColu_Get"
            .SqlParaClear()
            .SqlParaAdd("@GridID", GridList.GridID)
            ListColu = .ReturnDataTable
            ListBind.DataSource = ListColu
        End With
    End Sub

    ''' <summary>
    ''' Deletes by GridColu.iRowID alone and returns what ExecNonTrans reports.
    ''' </summary>
    Public Function DataDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridColu_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", GridColu.iRowID)
            DataDel = .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Sends the grid-level settings from GridList together with every column field in one
    ''' procedure call, so saving any column also passes the current grid name, flags and ColCount.
    ''' </summary>
    Public Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridColu_Save"
            .SqlParaClear()
            .SqlParaAdd("@GridID", GridList.GridID)
            .SqlParaAdd("@GridName", GridList.GridName)
            .SqlParaAdd("@IsReadOnly", GridList.IsReadOnly)
            .SqlParaAdd("@IsCount", GridList.IsCount)
            .SqlParaAdd("@IsFilterRow", GridList.IsFilterRow)
            .SqlParaAdd("@IsGroupPanel", GridList.IsGroupPanel)
            .SqlParaAdd("@IsShowFooter", GridList.IsShowFooter)
            .SqlParaAdd("@ColCount", GridList.ColCount)
            .SqlParaAdd("@iRowID", GridColu.iRowID)
            .SqlParaAdd("@ColName", GridColu.ColName)
            .SqlParaAdd("@ColField", GridColu.ColField)
            .SqlParaAdd("@GridCaption", GridColu.GridCaption)
            .SqlParaAdd("@PivotCaption", GridColu.PivotCaption)
            .SqlParaAdd("@ColWidth", GridColu.ColWidth)
            .SqlParaAdd("@MinWidth", GridColu.MinWidth)
            .SqlParaAdd("@ColType", GridColu.ColType)
            .SqlParaAdd("@ColEditor", GridColu.ColEditor)
            .SqlParaAdd("@ColFormat", GridColu.ColFormat)
            .SqlParaAdd("@ColIndex", GridColu.ColIndex)
            .SqlParaAdd("@ColBand", GridColu.ColBand)
            .SqlParaAdd("@ColTips", GridColu.ColTips)
            .SqlParaAdd("@NumMin", GridColu.NumMin)
            .SqlParaAdd("@NumMax", GridColu.NumMax)
            .SqlParaAdd("@IsSum", GridColu.IsSum)
            .SqlParaAdd("@IsGroup", GridColu.IsGroup)
            .SqlParaAdd("@IsMerge", GridColu.IsMerge)
            .SqlParaAdd("@IsFixed", GridColu.IsFixed)
            .SqlParaAdd("@IsFixedWidth", GridColu.IsFixedWidth)
            .SqlParaAdd("@IsAllowEdit", GridColu.IsAllowEdit)
            .SqlParaAdd("@IsExcelUpdate", GridColu.IsExcelUpdate)
            .SqlParaAdd("@IsVisible", GridColu.IsVisible)
            DataSave = .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Passes only a subset of column fields and no iRowID; the only column identifiers sent are
    ''' GridID and ColName.
    ''' </summary>
    Public Function AutoSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridColu_Auto"
            .SqlParaClear()
            .SqlParaAdd("@GridID", GridList.GridID)
            .SqlParaAdd("@GridName", GridList.GridName)
            .SqlParaAdd("@ColName", GridColu.ColName)
            .SqlParaAdd("@ColWidth", GridColu.ColWidth)
            .SqlParaAdd("@ColType", GridColu.ColType)
            .SqlParaAdd("@ColEditor", GridColu.ColEditor)
            .SqlParaAdd("@ColFormat", GridColu.ColFormat)
            .SqlParaAdd("@IsSum", GridColu.IsSum)
            AutoSave = .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Writes just ColIndex for the row given by GridColu.iRowID.
    ''' </summary>
    Public Function DataIndex() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridColu_Index"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", GridColu.iRowID)
            .SqlParaAdd("@ColIndex", GridColu.ColIndex)
            DataIndex = .ExecNonTrans
        End With
    End Function

    ''' <summary>
    ''' Reports whether another row of the same grid already uses GridColu.ColName; the iRowID test
    ''' skips the row being edited, so if only row 7 holds that name, checking row 7 returns False,
    ''' while a second row with the name makes it True.
    ''' </summary>
    Public Function DataExists() As Boolean
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT GridID, ColName FROM AP_tblGridColu WHERE ((GridID=@GridID) AND (ColName=@ColName) AND (iRowID<>@iRowID))"
            .SqlParaClear()
            .SqlParaAdd("@GridID", GridList.GridID)
            .SqlParaAdd("@ColName", GridColu.ColName)
            .SqlParaAdd("@iRowID", GridColu.iRowID)
            dt = .ReturnDataTable
        End With
        ' An empty or missing result counts as no duplicate.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Same duplicate test as DataExists, applied to PivotCaption within the grid.
    ''' </summary>
    Public Function PivotCaption() As Boolean
        Dim dt As New DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT GridID, ColName, PivotCaption FROM AP_tblGridColu WHERE ((GridID=@GridID) AND (PivotCaption=@PivotCaption) AND (iRowID<>@iRowID))"
            .SqlParaClear()
            .SqlParaAdd("@GridID", GridList.GridID)
            .SqlParaAdd("@PivotCaption", GridColu.PivotCaption)
            .SqlParaAdd("@iRowID", GridColu.iRowID)
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Returns the ListColu row at ListBind.Position, or a new unattached row from NewRow when the
    ''' table is empty, so callers get a DataRow on every path.
    ''' </summary>
    Public Function ListPosition() As DataRow
        If ListColu.Rows.Count <= 0 Then
            ListPosition = ListColu.NewRow
        Else
            ListPosition = ListColu.Rows(ListBind.Position)
            If ListPosition.RowState = DataRowState.Deleted OrElse ListPosition.RowState = DataRowState.Detached Then
                ' AcceptChanges drops deleted rows and also commits pending edits and additions on
                ' every other row of ListColu, after which the position is read again.
                ListColu.AcceptChanges()
                ListPosition = Me.ListPosition
            End If
        End If
    End Function

    ''' <summary>
    ''' Rows.Count includes rows marked Deleted until changes are accepted, and a missing table
    ''' gives 0.
    ''' </summary>
    Public Function DataCount() As Integer
        If ListColu Is Nothing Then DataCount = 0 Else DataCount = ListColu.Rows.Count
    End Function
End Class
