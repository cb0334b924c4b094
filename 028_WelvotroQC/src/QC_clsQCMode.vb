' Keeps a list of QC mode records in a DataTable bound through a BindingSource, and moves rows
' between it and the database through the shared JS_SVR command object. Loading and import replace
' ListData and rebind ListBind. Adding and copying append a row, move to it and refresh the bound
' controls. Save, delete and the existence check all act on the row that ListPosition returns.
' Callers set MenuID and iSave first, since both go to the stored procedures.
Imports Welvotro.Libs
Imports Welvotro.FR

Public Class QC_clsQCMode
    Public Property MenuID As String
    Public Property iSave As Byte

    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource

    ''' <summary>
    ''' 加载列表
    ''' </summary>
    ''' <param name="_Where">查询条件</param>
    Public Sub ListLoad(ByVal _Where As String)
        ' Every database call clears old parameters on JS_SVR before adding new ones, so nothing
        ' left over from an earlier call is sent along.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spQCMode_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ' The returned table replaces ListData outright and is rebound, so a DataRow taken
            ' from the old table no longer belongs to the list.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' 新增行
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim nRow As DataRow = ListData.NewRow
        With nRow
            ' Key, names and the three flags get empty or 0 values instead of DBNull before the
            ' row is added.
            .Item("QCModeID") = ""
            .Item("QCModeName1") = ""
            .Item("QCModeName2") = ""
            .Item("IsErrRatio") = 0
            .Item("IsErrDebt") = 0
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(nRow)
        ' MoveLast makes the new row current, so ListRead shows it and a later ListSave picks it
        ' through ListPosition.
        ListBind.MoveLast()
        ListRead()
        Return nRow
    End Function

    ''' <summary>
    ''' 复制行
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim nRow As DataRow = JS_CopyRow(ListData, ListPosition)
        With nRow
            ' The copy is unlocked, whatever the source row held.
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return nRow
    End Function

    ''' <summary>
    ''' 返回列表当前行
    ''' </summary>
    Public Function ListPosition() As DataRow
        ' With an empty list a fresh row from NewRow is returned; it is not added to ListData, so
        ' its fields hold column defaults.
        If ListBind.Count > 0 Then
            Dim uRow As DataRow = CType(ListBind.Current, DataRowView).Row
            ' If the current row was deleted or detached, AcceptChanges commits pending deletions
            ' and the method calls itself to read whichever row is current afterwards.
            If uRow.RowState = DataRowState.Deleted OrElse uRow.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                uRow = ListPosition()
            End If
            Return uRow
        Else
            Return ListData.NewRow
        End If
    End Function

    ''' <summary>
    ''' 读取当前行
    ''' </summary>
    Public Sub ListRead()
        ListBind.EndEdit()
        ' After EndEdit commits any pending edit, every control bound to ListBind reloads its
        ' value from ListData.
        For Each uItem As Binding In ListBind.CurrencyManager.Bindings
            uItem.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' 保存修改到当前行
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each uItem As Binding In ListBind.CurrencyManager.Bindings
            uItem.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' 删除行
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim lRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spQCMode_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@QCModeID", lRow.Item("QCModeID"))
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' 保存行
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim lRow As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spQCMode_Save"
            .SqlParaClear()
            .SqlParaAdd("@QCModeID", lRow.Item("QCModeID"))
            .SqlParaAdd("@QCModeName1", lRow.Item("QCModeName1"))
            .SqlParaAdd("@QCModeName2", lRow.Item("QCModeName2"))
            .SqlParaAdd("@IsErrRatio", lRow.Item("IsErrRatio"))
            .SqlParaAdd("@IsErrDebt", lRow.Item("IsErrDebt"))
            .SqlParaAdd("@IsLocked", lRow.Item("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' 判断当前行是否已经存在
    ''' </summary>
    Public Function ListExists() As Boolean
        ' A lookup runs only when iSave = 2; any other value reports the row as not existing.
        ' Example: key A1 with one matching row in QC_tblQCMode gives True.
        If iSave = 2 Then
            Dim uRow As DataRow = ListPosition()
            Dim uData As DataTable = New DataTable
            With JS_SVR
                .SqlCmdType = CommandType.Text
                .SqlText = "SELECT QCModeID FROM QC_tblQCMode WHERE (QCModeID=@QCModeID)"
                .SqlParaClear()
                .SqlParaAdd("@QCModeID", uRow.Item("QCModeID"))
                uData = .ReturnDataTable
            End With
            If uData.Rows.Count > 0 Then Return True Else Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 导入处理
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "QC_spQCMode_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' 列表记录数
    ''' </summary>
    Public Function ListCount() As Integer
        If ListData Is Nothing Then
            Return 0
        Else
            ' Counts table rows, including rows marked Deleted that AcceptChanges has not yet
            ' removed.
            Return ListData.Rows.Count
        End If
    End Function

    ''' <summary>
    ''' 打印列表
    ''' </summary>
    Public Sub ListPrint()
        ' Only the menu ID is passed, so the report gets no row key.
        Dim lPara As JS_ParaFR = New JS_ParaFR With {
            .ReportID = MenuID
        }
        MenuFR.ReportShow(lPara)
    End Sub

End Class
