' Manages a job list bound to Windows Forms controls. ListLoad, ListGetSO and ListGetFI replace
' ListData from stored procedures on JS_SVR and rebind ListBind, while ListEdit, ListImp, ListAdd
' and ListCopy change rows inside the existing table. Most operations act on the row that
' ListPosition returns for the binding's current position. iSave is sent with each save, and
' ListExists only queries when iSave is 2. ListRead and ListWrite move values between the current
' row and the bound controls.
Imports System.Data
Imports System.Data.SqlClient

Imports Welvotro.Libs
Imports Welvotro.FR

Public Class CL_clsJobList
    ''' <summary>
    ''' 0.已保存，1.初始化，2.更新，3.新增，4.复制
    ''' </summary>
    ''' <returns></returns>
    Property iSave As Byte
    ''' <summary>
    ''' 列表数据
    ''' </summary>
    ''' <returns></returns>
    Property ListData As New DataTable
    ''' <summary>
    ''' 列表绑定
    ''' </summary>
    ''' <returns></returns>
    Property ListBind As New BindingSource

#Region "ListData"
    ''' <summary>
    ''' With IsTemp the result is never bound. Only its first row is passed to JS_UpdateRow with the
    ''' current row and the key column name, so ListData and ListBind keep their identity. Otherwise
    ''' the whole table is replaced and rebound.
    ''' </summary>
    Private Sub ListQuery(_Where As String, IsTemp As Boolean)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobList_Find"
            .SqlParaClear()

            .SqlParaAdd("@Where", _Where)

            If IsTemp Then
                Dim tmpListData As New DataTable
                tmpListData = .ReturnDataTable

                If tmpListData IsNot Nothing AndAlso tmpListData.Rows.Count > 0 Then
                    Dim CR = ListPosition
                    JS_UpdateRow(tmpListData.Rows(0), CR, "JobID")
                End If
            Else
                ListData = .ReturnDataTable
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    ''' <summary>
    ''' 读取基础数据
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim CR = ListPosition()
        ' Single quotes are doubled so the key stays inside the string literal: a key O'B becomes
        ' WHERE (JobID='O''B').
        Dim _Where As String = " WHERE (JobID='" & Replace(CR("JobID").ToString, "'", "''") & "')"

        ListQuery(_Where, True)
    End Sub

    ''' <summary>
    ''' Both ListGetSO and ListGetFI replace the whole list with the rows their procedure returns
    ''' for the logged-in user in JS_LoginID.
    ''' </summary>
    Public Sub ListGetSO()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobList_SO"
            .SqlParaClear()

            .SqlParaAdd("@CreatorID", JS_LoginID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    Public Sub ListGetFI()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobList_FI"
            .SqlParaClear()

            .SqlParaAdd("@CreatorID", JS_LoginID)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' The new row gets empty names and zero flags. The binding then moves to its last item and the
    ''' bound controls are refreshed from it.
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim CR As DataRow = ListData.NewRow
        With CR
            .Item("JobID") = "" '保存自动编码

            .Item("JobName1") = ""
            .Item("JobName2") = ""

            .Item("IsProduct") = 0
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(CR)

        ListBind.MoveLast()
        ListRead()
        Return CR
    End Function
    ''' <summary>
    ''' JS_CopyRow receives the table and the current position. The returned row has IsLocked reset
    ''' to 0, then the binding moves to the last item as in ListAdd.
    ''' </summary>
    Public Function ListCopy() As DataRow
        Dim CR = JS_CopyRow(ListData, ListBind.Position)
        With CR
            .Item("IsLocked") = 0
        End With
        ListBind.MoveLast()
        ListRead()
        Return CR
    End Function
    ''' <summary>
    ''' Deletes on the server by the current row's JobID. The local row stays in ListData.
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim CR = ListPosition()
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.StoredProcedure
            .SqlText = "CL_spJobList_Del"
            .SqlParaClear()

            .SqlParaAdd("@JobID", CR("JobID"))
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Sends the current row's fields plus JS_LoginID and the iSave mode.
    ''' </summary>
    Public Function ListSave() As Boolean
        Dim CR = ListPosition

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobList_Save"
            .SqlParaClear()

            .SqlParaAdd("@JobID", CR("JobID"))

            .SqlParaAdd("@JobName1", CR("JobName1"))
            .SqlParaAdd("@JobName2", CR("JobName2"))
            .SqlParaAdd("@IsProduct", CR("IsProduct"))

            .SqlParaAdd("@IsLocked", CR("IsLocked"))

            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)

            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Rows are cleared and the import result is merged into the same DataTable with
    ''' preserveChanges True, so the binding is kept. A Nothing result leaves the list untouched.
    ''' </summary>
    Public Sub ListImp()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spJobList_Imp"
            .SqlParaClear()

            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)

            Dim tmpDT = .ReturnDataTable

            If tmpDT IsNot Nothing Then
                ListData.Rows.Clear()
                ListData.Merge(tmpDT, True)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True when CL_tblJobList already holds the current JobID. The key is passed as a
    ''' parameter rather than built into the text.
    ''' </summary>
    Public Function ListExists() As Boolean
        If iSave <> 2 Then Return False

        Dim CR = ListPosition()

        Dim tmpDT As New DataTable
        With JS_SVR
            .SqlCmdType = System.Data.CommandType.Text
            .SqlText = "SELECT JobID FROM CL_tblJobList WHERE (JobID=@JobID)"
            .SqlParaClear()

            .SqlParaAdd("@JobID", CR("JobID"))

            tmpDT = .ReturnDataTable
        End With

        If tmpDT.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

#End Region

    ''' <summary>
    ''' 读取数据绑定到控件
    ''' </summary>
    Public Sub ListRead()
        ' EndEdit commits any pending edit, then ReadValue pushes source values into every control
        ' bound to the current item.
        ListBind.EndEdit()
        For Each CurrentBinding As Binding In ListBind.CurrencyManager.Bindings
            CurrentBinding.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' 从控件写数据
    ''' </summary>
    Public Sub ListWrite()
        ' WriteValue pushes each bound control's value into the current item.
        ListBind.EndEdit()

        For Each CurrentBinding As Binding In ListBind.CurrencyManager.Bindings
            CurrentBinding.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' 取得列表绑定所在行
    ''' </summary>
    Public Function ListPosition() As DataRow
        ' An empty table yields a new row that is not in the table. A deleted or detached current
        ' row triggers AcceptChanges, which purges deleted rows, and then the lookup repeats.
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow
        Else
            Dim CR = CType(ListBind.Current, DataRowView).Row
            If CR.RowState = DataRowState.Deleted OrElse CR.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()
                CR = ListPosition()
            End If
            Return CR
        End If
    End Function
    ''' <summary>
    ''' 计算行数
    ''' </summary>
    Public Function ListCount() As Integer
        ' Rows.Count includes rows marked deleted until changes are accepted.
        If ListData Is Nothing Then
            Return 0
        Else
            Return ListData.Rows.Count
        End If
    End Function
    ''' <summary>
    ''' 打印
    ''' </summary>
    Public Sub ListPrint()
        ' Only ReportID is set before the parameters go to FR.MenuFR.ReportShow.
        Dim frParas As New JS_ParaFR
        With frParas
            .ReportID = "CLJ"
        End With

        FR.MenuFR.ReportShow(frParas)
    End Sub
End Class
