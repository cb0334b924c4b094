' Wraps one model's structure list and the detail rows for the selected list entry, with every
' database read and write going through stored procedures run by the shared JS_SVR object. The
' list table is bound through ListBind, and ListPosition supplies the current list row, whose
' ChildID keys the delete, save and all detail calls. Detail rows are loaded for that row, and
' TmpSave or DetailSave sends them back under SessionID. ModelID must be set before ListLoad,
' ListAdd or ListPrint.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

Public Class EM_clsStructure
#Region "     -  D A T A :  P R O P E R T I E S     "
    Public Property ModelID As String

    Public Property ModelName As String

    Public Property SessionID As String

    Public Property iSave As Byte

    Public Property ListData As DataTable

    Public Property ListBind As BindingSource

    Public Property DetailData As DataTable

    Public Property DetailBind As BindingSource
#End Region

#Region "     -  D E T A I L :  N E W  /  E D I T     "
    ''' <summary>
    ''' Starts with empty tables and unbound binding sources, so list members can be called before
    ''' any load without a null reference.
    ''' </summary>
    Public Sub New()
        Me.ListBind = New BindingSource()
        Me.ListData = New DataTable()
        Me.DetailData = New DataTable()
        Me.DetailBind = New BindingSource()
    End Sub

#End Region

#Region "     -  M E T H O D  F U N C T I O N S     "
#Region "         A.   P R I M A R Y      :  L I S T "
    ''' <summary>
    ''' Replaces ListData with a new table for ModelID and rebinds ListBind to it, so any earlier
    ''' unsaved list rows are dropped.
    ''' </summary>
    Public Sub ListLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructure_Load"
            .SqlParaClear()
            .SqlParaAdd("@ModelID", ModelID)
            Me.ListData = .ReturnDataTable()
            Me.ListBind.DataSource = Me.ListData
        End With
    End Sub

    Public Function ListCopy(_ModelID1 As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructure_Copy"
            .SqlParaClear()
            .SqlParaAdd("@ModelID1", _ModelID1)
            .SqlParaAdd("@ModelID2", Me.ModelID)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Adds a blank row for the current model and moves to it; it is not saved until ListSave runs.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim vrow As DataRow = Me.ListData.NewRow()
        JS_Data.JS_FixNull(vrow)
        With vrow
            .Item("ModelID") = Me.ModelID
            ' Count is read before the row is added, so with three rows listed the new row gets
            ' iRow 3.
            .Item("iRow") = Me.ListCount()
        End With
        Me.ListData.Rows.Add(vrow)
        Me.ListBind.MoveLast()
        ' Refreshes the bound controls so they show the new row's values.
        Me.ListRead()
        Return vrow
    End Function

    ''' <summary>
    ''' Deletes on the server by ChildID only; the local row stays in ListData until the list is
    ''' reloaded.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim vrow As DataRow = Me.ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructure_Del"
            .SqlParaClear()
            .SqlParaAdd("@ChildID", vrow.Item("ChildID"))
            Return .ExecNonTrans()
        End With
    End Function

    Public Function ListSave() As Boolean
        Dim vrow As DataRow = Me.ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructure_Save"
            .SqlParaClear()
            .SqlParaAdd("@ChildID", vrow.Item("ChildID"))
            .SqlParaAdd("@ParentID", vrow.Item("ParentID"))
            .SqlParaAdd("@ModelID", vrow.Item("ModelID"))
            .SqlParaAdd("@ChildText1", vrow.Item("ChildText1"))
            .SqlParaAdd("@ChildText2", vrow.Item("ChildText2"))
            .SqlParaAdd("@iRow", vrow.Item("iRow"))
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' Sends a new parent and position for one entry, taken from the arguments rather than the
    ''' current row.
    ''' </summary>
    Public Function ListOrder(_ChildID As String, _ParentID As String, _iRow As Integer) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructure_Order"
            .SqlParaClear()
            .SqlParaAdd("@ChildID", _ChildID)
            .SqlParaAdd("@ParentID", _ParentID)
            .SqlParaAdd("@iRow", _iRow)
            Return .ExecNonTrans()
        End With
    End Function

    ''' <summary>
    ''' With no current position it returns a new unattached row with nulls fixed, so callers read
    ''' blank fields instead of failing.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim vrow As DataRow
        If Me.ListBind.Position < 0 Then
            vrow = Me.ListData.NewRow()
            JS_Data.JS_FixNull(vrow)
        Else
            vrow = CType(Me.ListBind.Current, DataRowView).Row
            ' A deleted or detached current row is cleared by AcceptChanges and the position is
            ' read again.
            If vrow.RowState = DataRowState.Deleted _
               OrElse vrow.RowState = DataRowState.Detached Then
                Me.ListData.AcceptChanges()
                vrow = Me.ListPosition()
            End If
        End If
        Return vrow
    End Function

    ''' <summary>
    ''' EndEdit commits a pending edit before the controls are reloaded from the data source.
    ''' </summary>
    Public Sub ListRead()
        Me.ListBind.EndEdit()
        For Each Bind As Binding In Me.ListBind.CurrencyManager.Bindings
            Bind.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' Pushes control values back into the current list row, the reverse of ListRead.
    ''' </summary>
    Public Sub ListWrite()
        Me.ListBind.EndEdit()
        For Each bnd As Binding In Me.ListBind.CurrencyManager.Bindings
            bnd.WriteValue()
        Next
    End Sub

    Public Function ListCount() As Integer
        ListCount = 0
        If Me.ListBind Is Nothing Then Return 0
        Return Me.ListBind.Count
    End Function

    Public Sub ListPrint()
        Dim pm As New JS_ParaFR
        With pm
            .EntryID = Me.ModelID
            .ReportID = "EMLS"
        End With
        FR_MenuFR.ReportShow(pm)
    End Sub
#End Region

#Region "         B .   S E C O N D A R Y    :   D E T A I L "
    ''' <summary>
    '''     Load  Detail
    ''' </summary>
    Public Sub DetailLoad()
        ' Detail rows always belong to the current list row's ChildID.
        Dim vrow As DataRow = Me.ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructureDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@ChildID", vrow.Item("ChildID"))
            .SqlParaAdd("@IsTemp", 0)
            Me.DetailData = .ReturnDataTable()
        End With
    End Sub

    ''' <summary>
    ''' Marks every unchanged detail row as added and skips deleted ones, so each row still present
    ''' is sent to the save procedure.
    ''' </summary>
    Public Function TmpSave() As Boolean
        Dim vrow As DataRow = Me.ListPosition()
        '_____ Update detail
        Dim i As Integer
        For i = 0 To Me.DetailData.Rows.Count - 1
            If Me.DetailData.Rows(i).RowState = DataRowState.Deleted Then
                Continue For
            ElseIf Me.DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                Me.DetailData.Rows(i).SetAdded()
            End If
            Me.DetailData.Rows(i).EndEdit()
        Next
        '_____ Call back end
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructureDetail_Save1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)
            .SqlParaAdd("@ChildID", vrow.Item("ChildID"))
            ' These parameters are mapped to detail table columns by name, so the table must have
            ' ItemID, PartNo, QtyUM1 and LifeDay columns.
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@PartNo", SqlDbType.VarChar, 25, "PartNo")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@LifeDay", SqlDbType.Decimal, 18, "LifeDay")
            Return .TableSave(Me.DetailData)
        End With
    End Function

    ''' <summary>
    ''' Sends only the session and ChildID, with no column mappings, so it relies on rows that
    ''' TmpSave sent under the same SessionID.
    ''' </summary>
    Public Function DetailSave() As Boolean
        Dim vrow As DataRow = Me.ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EM_spStructureDetail_Save2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", Me.SessionID)
            .SqlParaAdd("@ChildID", vrow.Item("ChildID"))
            Return .TableSave(Me.DetailData)
        End With
    End Function

    ''' <summary>
    ''' The new row is added to DetailData only and reaches the server through TmpSave.
    ''' </summary>
    Public Function DetailNew() As DataRow
        Dim vRow As DataRow = Me.DetailData.NewRow()
        JS_Data.JS_FixNull(vRow)
        Me.DetailData.Rows.Add(vRow)
        Return vRow
    End Function

#End Region
#End Region

End Class
