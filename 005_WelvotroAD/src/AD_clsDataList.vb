' Keeps a list of connection records for one group, loaded and saved through stored procedures and
' bound to forms via ListBind, and runs maintenance, index and backup procedures on one customer's
' server. The constructor connects the shared Js_Svr used by the list methods. ListLoad must run
' first, and the other list methods act on the row returned by ListPosition. The Run methods open
' their own connection for CustomerID, and RunBackup relies on IsFolderExists to fill DataName
' before BackupName uses it.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AD_clsDataList
    Public Property SaveCode As Byte = 0
    Public Property GroupCode As String
    Public Property ListData As DataTable
    Public Property ListBind As New BindingSource
    Public Property CustomerID As String = ""
    Public Property FolderPath As String = ""
    Private Property DataName As String = ""
    Private Property Js_Svr As New JS_SqlSvr

    ''' <summary>
    ''' Tries customer key SVR1 and falls back to SVR2 if that is not connected; the result of the
    ''' second IsConnected is not checked.
    ''' </summary>
    Public Sub New()
        With Js_Svr
            .Svr.IsShowEx = True
            .CustomerID = "SVR1"
            If .IsConnected = False Then
                .CustomerID = "SVR2"
                .IsConnected()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Replaces ListData with a fresh table and rebinds it, so rows added locally but never saved
    ''' are dropped.
    ''' </summary>
    Public Sub ListLoad()
        With Js_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRPCnn_Load"
            .SqlParaClear()
            .SqlParaAdd("@GroupCode", GroupCode)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Adds a row whose nulls JS_FixNull has filled and moves the binding onto it so it becomes
    ''' current. It then refreshes the controls; the row lives only locally until ListSave.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim rowView As DataRow
        rowView = ListData.NewRow()
        JS_FixNull(rowView)
        ListData.Rows.Add(rowView)
        ListBind.MoveLast()
        ListRead()
        Return rowView
    End Function
    ''' <summary>
    ''' Deletes on the server only; the local row stays in ListData until the next ListLoad.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim rowView As DataRow = ListPosition()
        With Js_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRPCnn_Del"
            .SqlParaClear()
            .SqlParaAdd("@CustomerID", rowView("CustomerID"))
            Return .ExecNonTrans()
        End With
    End Function
    Public Function ListSave() As Boolean
        Dim rowView As DataRow = ListPosition()
        With Js_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRPCnn_Save"
            .SqlParaClear()
            .SqlParaAdd("@GroupCode", GroupCode)
            .SqlParaAdd("@CustomerID", rowView("CustomerID"))
            .SqlParaAdd("@SqlData", rowView("SqlData"))
            .SqlParaAdd("@ObjData", rowView("ObjData"))
            .SqlParaAdd("@ExpDate", rowView("ExpDate"))
            .SqlParaAdd("@BakFolder", rowView("BakFolder"))
            .SqlParaAdd("@Remark", rowView("Remark"))
            .SqlParaAdd("@SaveCode", SaveCode)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' True when the exists procedure returns at least one row for the current CustomerID; any
    ''' SaveCode other than 2 gives False without a query.
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim table As DataTable
        Dim rowView As DataRow
        If SaveCode <> 2 Then
            Return False
        End If
        rowView = ListPosition()
        With Js_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRPCnn_Exists"
            .SqlParaClear()
            .SqlParaAdd("@CustomerID", rowView("CustomerID"))
            table = .ReturnDataTable()
            If table.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' EndEdit commits the pending edit on the current item before ReadValue copies row values into
    ''' the controls. With a field name, only the first binding on that field is refreshed, and an
    ''' unknown name refreshes nothing.
    ''' </summary>
    Public Sub ListRead(Optional ByVal fieldName As String = "")
        Dim bind As Binding
        ListBind.EndEdit()
        If fieldName.Equals("") Then
            For Each bind In ListBind.CurrencyManager.Bindings
                bind.ReadValue()
            Next bind
        Else
            For Each bind In ListBind.CurrencyManager.Bindings
                If bind.BindingMemberInfo.BindingField.Equals(fieldName) Then
                    bind.ReadValue()
                    Exit For
                End If
            Next bind
        End If
    End Sub
    Public Sub ListWrite(Optional ByVal fieldName As String = "")
        Dim bind As Binding
        If fieldName.Equals("") Then
            For Each bind In ListBind.CurrencyManager.Bindings
                bind.WriteValue()
            Next bind
        Else
            For Each bind In ListBind.CurrencyManager.Bindings
                If bind.BindingMemberInfo.BindingField.Equals(fieldName) Then
                    bind.WriteValue()
                    Exit For
                End If
            Next bind
        End If
    End Sub
    ''' <summary>
    ''' With no current position, for example an empty list, this returns a new detached row that is
    ''' never added to ListData.
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim rowView As DataRow
        If ListBind.Position < 0 Then
            rowView = ListData.NewRow()
            JS_FixNull(rowView)
        Else
            rowView = CType(ListBind.Current, DataRowView).Row
            ' Committing pending changes drops deleted rows, and the lookup is then repeated on
            ' whatever row the binding points to afterwards.
            If rowView.RowState = DataRowState.Deleted OrElse rowView.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                rowView = Me.ListPosition()
            End If
        End If
        ListPosition = rowView
    End Function
    Public Function ListCount() As Integer
        If IsNothing(ListData) Then
            Return 0
        Else
            Return ListBind.Count()
        End If
    End Function

    ''' <summary>
    ''' Uses a separate connection to ask whether FolderPath is a folder, and on success stores
    ''' DataName from the same row. An empty path, a failed connection, no rows or IsFolder false
    ''' all give False and leave DataName as it was.
    ''' </summary>
    Private Function IsFolderExists() As Boolean
        If FolderPath.Equals("") Then Return False

        Dim MasterSvr As New JS_SqlSvr
        With MasterSvr
            .CustomerID = CustomerID
            If .IsConnected = False Then Return False

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spExecFolder"
            .SqlParaClear()
            .SqlParaAdd("@FolderPath", FolderPath)
            Dim table As DataTable = .ReturnDataTable
            If Not table.Rows.Count > 0 Then Return False
            If CBool(table.Rows(0).Item("IsFolder")) Then
                DataName = CStr(table.Rows(0).Item("DataName"))
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Opens its own connection for CustomerID and runs the procedure with no parameters; RunIndex
    ''' follows the same pattern.
    ''' </summary>
    Public Function RunMaint() As Boolean
        Dim MasterSvr As New JS_SqlSvr
        With MasterSvr
            .CustomerID = CustomerID
            If .IsConnected = False Then Return False

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spExecMaint"
            .SqlParaClear()
            Return .ExecNonTrans()
        End With
    End Function
    Public Function RunIndex() As Boolean
        Dim MasterSvr As New JS_SqlSvr
        With MasterSvr
            .CustomerID = CustomerID
            If .IsConnected = False Then Return False

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spExecIndex"
            .SqlParaClear()
            Return .ExecNonTrans()
        End With
    End Function
    Public Function RunBackup() As Boolean
        Dim fileBak As String = "SYTATIA"   ' Mặc định nếu không có thông tin backup
        Dim MasterSvr As New JS_SqlSvr
        ' Must come before BackupName because it sets DataName; if it fails, the fixed default is
        ' sent.
        If IsFolderExists() Then
            fileBak = BackupName()
        End If
        With MasterSvr
            .CustomerID = CustomerID
            If .IsConnected = False Then Return False

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spExecBackup"
            .SqlParaClear()
            .SqlParaAdd("@FileBak", fileBak)
            Return .ExecNonTrans()
        End With
    End Function
    ''' <summary>
    ''' Example: FolderPath Bak and DataName Db@1 give Bak\Db_1_, then eight date digits, then a
    ''' 12-hour time with AM/PM such as 0230PM, then .Bak.
    ''' </summary>
    Private Function BackupName() As String
        Dim databak As String = Replace(DataName, "@", "_")
        Return FolderPath & "\" & databak & "_" & Format(Now, "yyyyMMdd") & Format(Now, "hhmmtt") & ".Bak"
    End Function
End Class
