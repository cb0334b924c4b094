' Manages the company branch list for a screen. The rows live in a DataTable that is bound through
' a BindingSource. ListLoad fetches and rebinds the rows, and ListAdd appends a blank row and
' makes it current. Save, delete, logo and existence checks all act on the row that ListPosition
' resolves from the binding's current position. Every database call goes through the shared JS_SVR
' object, and each call first resets its command type, text and parameters. iSave is sent to the
' save procedure and decides whether ListExists queries at all, while MenuID is sent with deletes
' and saves and names the printed report.
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs
Imports Welvotro.SVR

Public Class AD_clsBranchList

    Public Property ListData As New DataTable
    Public Property ListBind As New BindingSource
    Public Property MenuID As String
    Public Property iSave As Byte 'Kiểm tra add(1) hoặc edit(2)

    Sub ListLoad(ByVal where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spBranchList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", where)
            ' ListData becomes a new table object here, so ListBind is re-pointed at it on the
            ' next line; without that, bound controls would keep showing the old table.
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    ''' <summary>
    ''' The row exists only locally until ListSave runs. The columns must already exist, as after
    ''' ListLoad, or Item throws. New branches default to IsERP and IsHRM on (1) and unlocked
    ''' (IsLocked 0). MoveLast makes the new row current so that ListPosition returns it, and
    ''' ListRead then refreshes the bound controls.
    ''' </summary>
    Function ListAdd() As DataRow
        Dim objListData As DataRow = ListData.NewRow
        With objListData
            .Item("BranchID") = ""
            .Item("BranchName1") = ""
            .Item("BranchName2") = ""
            .Item("BranchAddr1") = ""
            .Item("BranchAddr2") = ""
            .Item("Tel") = ""
            .Item("Fax") = ""
            .Item("Email") = ""
            .Item("Web") = ""
            .Item("TaxCode") = ""
            .Item("InsurCode") = ""
            .Item("Director") = ""
            .Item("Title") = ""
            .Item("Chief") = ""
            .Item("Cashier") = ""
            .Item("CodeID") = ""
            .Item("PrintLine1") = ""
            .Item("PrintLine2") = ""
            .Item("PrintLine3") = ""
            .Item("IsERP") = 1
            .Item("IsHRM") = 1
            .Item("IsLocked") = 0
        End With
        ListData.Rows.Add(objListData)
        ListBind.MoveLast()
        ListRead()

        Return objListData
    End Function

    ''' <summary>
    ''' Deletes the current branch on the server only. The local row stays in ListData, and the
    ''' method returns whatever ExecNonTrans reports.
    ''' </summary>
    Function ListDel() As Boolean
        Dim objListData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spBranchList_Del"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", objListData.Item("BranchID"))
            .SqlParaAdd("@MenuID", MenuID)
            Return .ExecNonTrans
        End With
    End Function

    Function ListSave() As Boolean
        Dim objListData As DataRow = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spBranchList_Save"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", objListData.Item("BranchID"))
            .SqlParaAdd("@BranchName1", objListData.Item("BranchName1"))
            .SqlParaAdd("@BranchName2", objListData.Item("BranchName2"))
            .SqlParaAdd("@BranchAddr1", objListData.Item("BranchAddr1"))
            .SqlParaAdd("@BranchAddr2", objListData.Item("BranchAddr2"))
            .SqlParaAdd("@Tel", objListData.Item("Tel"))
            .SqlParaAdd("@Fax", objListData.Item("Fax"))
            .SqlParaAdd("@Email", objListData.Item("Email"))
            .SqlParaAdd("@Web", objListData.Item("Web"))
            .SqlParaAdd("@TaxCode", objListData.Item("TaxCode"))
            .SqlParaAdd("@InsurCode", objListData.Item("InsurCode"))
            .SqlParaAdd("@Director", objListData.Item("Director"))
            .SqlParaAdd("@Title", objListData.Item("Title"))
            .SqlParaAdd("@Chief", objListData.Item("Chief"))
            .SqlParaAdd("@Cashier", objListData.Item("Cashier"))
            .SqlParaAdd("@CodeID", objListData.Item("CodeID"))
            .SqlParaAdd("@PrintLine1", objListData.Item("PrintLine1"))
            .SqlParaAdd("@PrintLine2", objListData.Item("PrintLine2"))
            .SqlParaAdd("@PrintLine3", objListData.Item("PrintLine3"))
            .SqlParaAdd("@IsERP", objListData.Item("IsERP"))
            .SqlParaAdd("@IsHRM", objListData.Item("IsHRM"))
            .SqlParaAdd("@IsLocked", objListData.Item("IsLocked"))
            ' The creator is taken from the logged-in user, not from the row.
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonTrans
        End With
    End Function

    Function ListPic(ByVal _Image As Image, ByVal _IsDel As Boolean) As Boolean
        Dim objListData As DataRow = ListPosition()
        Dim _PicByte As Byte() = Nothing
        ' Image bytes are built only when not deleting and an image is given. In every other case
        ' _PicByte stays Nothing, so @Logo is sent as SqlBinary.Null.
        If Not _IsDel Then If Not _Image Is Nothing Then _PicByte = JS_File2Byte(_Image)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spBranchList_Pic"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", objListData.Item("BranchID"))
            .SqlParaAdd("@Logo", IIf(_PicByte Is Nothing, SqlTypes.SqlBinary.Null, _PicByte))
            .SqlParaAdd("@IsDel", _IsDel)
            Return .ExecNonTrans
        End With
    End Function

    Function ListExists() As Boolean
        ' The server is queried only when iSave is 2. For example, iSave 1 returns False without
        ' any lookup.
        If iSave <> 2 Then Return False
        Dim objListData As DataRow = ListPosition()
        Dim objList As New DataTable

        With JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT BranchID FROM AD_tblBranchList WHERE (BranchID=@BranchID)"
            .SqlParaClear()
            .SqlParaAdd("@BranchID", objListData.Item("BranchID"))
            objList = .ReturnDataTable
        End With

        If objList.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' When the table is empty, this returns a new row that is never added to the table. A current
    ''' row that is Deleted or Detached triggers AcceptChanges, which drops deleted rows, and then
    ''' the method looks again.
    ''' </summary>
    Function ListPosition() As DataRow
        If ListData.Rows.Count <= 0 Then
            Return ListData.NewRow
        End If
        Dim objListData As DataRow = CType(ListBind.Current, DataRowView).Row
        If objListData.RowState = DataRowState.Deleted _
            OrElse objListData.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            objListData = ListPosition()
        End If
        Return objListData
    End Function

    Sub ListRead()
        ' EndEdit commits any pending row edit, and then each binding reloads its control from the
        ' data source.
        ListBind.EndEdit()
        For Each objData As Binding In ListBind.CurrencyManager.Bindings
            objData.ReadValue()
        Next
    End Sub

    ''' <summary>
    ''' This is the reverse of ListRead: control values are pushed into the bound row, for example
    ''' before ListSave reads it.
    ''' </summary>
    Sub ListWrite()
        ListBind.EndEdit()
        For Each objData As Binding In ListBind.CurrencyManager.Bindings
            objData.WriteValue()
        Next
    End Sub

    Function ListCount() As Integer
        ' The count is 0 rather than an error when no table is assigned.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

    Sub ListPrint()
        ' The report to show is identified by this screen's MenuID.
        FR.FR_MenuFR.ReportShow(New Libs.JS_ParaFR With {.ReportID = MenuID})
    End Sub

End Class
