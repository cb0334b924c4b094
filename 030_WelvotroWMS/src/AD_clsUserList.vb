Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' CÁC PROCEDURE VỀ NHÂN VIÊN
''' </summary>
Public Class AD_clsUserList
#Region "Property"
    ''' <summary>
    ''' Mã nhân viên
    ''' </summary>
    Public Property UserID As String
    ''' <summary>
    ''' Lưu thao tác nhân viên, Menu Hệ thống = 1; Menu Kho = 2
    ''' </summary>
    Public Property iMenu As Byte = 1
    ''' <summary>
    ''' Password
    ''' </summary>
    Public Property UserPass As String
    ''' <summary>
    ''' Mã menu đăng nhập
    ''' </summary>
    Public Property MenuID As String
    ''' <summary>
    ''' Biến tạm = 1 Add; 2 Update
    ''' </summary>
    Public Property iSave As Byte
    ''' <summary>
    ''' Dữ liệu
    ''' </summary>
    Public Property ListData() As New DataTable
    ''' <summary>
    ''' Xử lý phụ
    ''' </summary>
    Public Property ListBind() As New BindingSource
#End Region

#Region "Method"
    ''' <summary>
    ''' Load data
    ''' </summary>
    Public Sub ListLoad(_Where As String)
        ' Khởi tạo thông số
        With JS_Common.JS_SVR
            ' ListData is replaced by a new table, so the binding source is pointed at it again.
            ' Otherwise bound controls would keep showing the old rows.
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Find"
            .SqlParaClear()
            .SqlParaAdd("@Where", _Where)
            ListData = .ReturnDataTable()
            ListBind.DataSource = ListData
        End With
    End Sub
    ''' <summary>
    ''' Lấy Data theo UserID
    ''' </summary>
    Public Function ListGet() As DataRow
        Dim dtb As DataTable
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM AD_tblUserList WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            dtb = .ReturnDataTable
        End With
        If dtb.Rows.Count > 0 Then
            ' The stored menu choice is 1 for the system menu and 2 for the warehouse menu. Any
            ' other stored value falls back to 1.
            iMenu = dtb.Rows(0)("iMenu")
            If Not {1, 2}.Contains(iMenu) Then iMenu = 1
            Return dtb.Rows(0) 'Thành công
        Else
            Return Nothing 'Thất bại
        End If
    End Function
    ''' <summary>
    '''  Thêm mới
    ''' </summary>
    Public Function ListAdd() As DataRow
        ' The row is added to ListData and the binding moves to it, so ListPosition and ListSave
        ' then work on this new row.
        Dim nRow = ListData.NewRow()
        JS_Subs.JS_FixNull(nRow)
        ListData.Rows.Add(nRow)
        ListBind.MoveLast()
        Return nRow
    End Function
    ''' <summary>
    ''' Xóa
    ''' </summary>
    Public Function ListDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Del"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Cập nhật
    ''' </summary>
    Public Function ListSave() As Boolean
        ' Field values come from the row at the current binding position. The password is the one
        ' exception and comes from UserPass, which must be set before saving.
        Dim nRow As DataRow = ListPosition() '(BindPos)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Save"
            .SqlParaClear()
            .SqlParaAdd("@UserID", nRow("UserID"))
            .SqlParaAdd("@UserName", nRow("UserName"))
            .SqlParaAdd("@BranchID", nRow("BranchID"))
            .SqlParaAdd("@UserGrpID", nRow("UserGrpID"))
            .SqlParaAdd("@UserPass", UserPass)
            .SqlParaAdd("@EmailAddr", nRow("EmailAddr"))
            .SqlParaAdd("@IsAdmin", nRow("IsAdmin"))
            .SqlParaAdd("@IsLocked", nRow("IsLocked"))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            ' iSave is 1 to add and 2 to update.
            .SqlParaAdd("@iSave", iSave)
            Return .ExecNonQuery
        End With
    End Function
    Public Function PassReset(_UserName As String) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Reset"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@UserName", _UserName)
            ' UserPass must hold the new password before this call.
            .SqlParaAdd("@PassText", UserPass)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    Public Function StartSave(_StartID As String) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Start"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@StartID", _StartID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Cập nhật iMenu
    ''' </summary>
    Public Function MenuSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "UPDATE AD_tblUserList SET iMenu=@iMenu WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            ' ListGet resets unknown stored values to 1, but any byte written here is saved as it
            ' is.
            .SqlParaAdd("@iMenu", iMenu)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Đang nhập máy tính khác
    ''' </summary>
    Public Function VerifiedPass() As Boolean
        ' UserID and the password text are sent together. On success UserID is replaced with the
        ' value the procedure returns.
        With JS_Common.JS_SVR
            .SqlText = "AD_spUserList_Veri"
            .SqlCmdType = CommandType.StoredProcedure
            .SqlParaClear()
            .SqlParaAdd("@UserID", UserID)
            .SqlParaAdd("@PassText", UserPass)
            Dim dtb As DataTable = JS_Common.JS_SVR.ReturnDataTable
            ' If no row comes back, the check fails.
            If dtb.Rows.Count <= 0 Then Return False
            UserID = dtb.Rows(0)("UserID")
            Return dtb.Rows(0)("IsVerified")
        End With
    End Function
    ''' <summary>
    ''' Kiểm tra mã đã tồn tại chưa, nếu có thì đã tồn tại
    ''' </summary>
    Public Function ListExists() As Boolean
        ' No query runs unless iSave is 2; every other value reports that the ID does not exist.
        If iSave <> 2 Then Return False
        Dim nRow As DataRow = ListPosition() '(BindPos)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT UserID FROM AD_tblUserList WHERE (UserID=@UserID)"
            .SqlParaClear()
            .SqlParaAdd("@UserID", nRow.Item("UserID"))
            Dim dtb As DataTable = .ReturnDataTable
            '2. XỬ LÝ KHI ĐÃ ĐẾN ĐƯỢC ĐÂY
            If dtb.Rows.Count > 0 Then Return True 'Đã tồn tại
        End With
        Return False

    End Function
    ''' <summary>
    ''' Đưa dữ liệu từ Control lên Data Bind
    ''' </summary>
    Public Sub ListRead()
        ' EndEdit commits the pending edit before values are copied.
        ListBind.EndEdit()
        For Each dBind As Binding In ListBind.CurrencyManager.Bindings
            ' Binding.ReadValue copies the data source value into each bound control.
            dBind.ReadValue()
        Next
    End Sub
    ''' <summary>
    ''' Đưa dữ liệu Data Bind vào Control
    ''' </summary>
    Public Sub ListWrite()
        ListBind.EndEdit()
        For Each dBind As Binding In ListBind.CurrencyManager.Bindings
            ' Binding.WriteValue copies each bound control's value into the data source.
            dBind.WriteValue()
        Next
    End Sub
    ''' <summary>
    ''' Kiếm tra vị trí trên Bind
    ''' </summary>
    Public Function ListPosition() As DataRow 'Tìm vị trí ẩn
        Dim nRow As DataRow
        ' If there is no current position, the new row is never added to ListData. Values set on
        ' it stay outside the table.
        If ListBind.Position < 0 Then
            '1. NẾU KHÔNG CÓ DÒNG NÀO THÌ THÊM DÒNG
            nRow = ListData.NewRow()
            JS_Subs.JS_FixNull(nRow) ' Chuyển Null thành rỗng
        Else
            '2. LẤY LẠI VỊ TRÍ HIỆN HÀNH
            nRow = CType(ListBind.Current, DataRowView).Row
            If nRow.RowState = DataRowState.Deleted OrElse
                nRow.RowState = DataRowState.Detached Then
                ' AcceptChanges removes rows marked Deleted and commits all other pending changes
                ' in ListData. The lookup then runs again at the adjusted position.
                ListData.AcceptChanges()
                nRow = ListPosition()
            End If
        End If
        Return nRow
    End Function
    ''' <summary>
    ''' Đếm số dòng
    ''' </summary>
    Public Function ListCount() As Integer
        ' A table set to Nothing counts as empty.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function
    ''' <summary>
    ''' In phiếu
    ''' </summary>
    Public Sub ListPrint()
    End Sub
#End Region

End Class
