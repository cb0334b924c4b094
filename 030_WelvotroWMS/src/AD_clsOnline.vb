Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' CÁC PROCEDURE VỀ Bản quyền hệ thống
''' </summary>
Public Class AD_clsOnline
#Region "Property"
    ''' <summary>
    ''' Dữ liệu
    ''' </summary>
    Public Property ListData() As DataTable
#End Region

#Region "Method"

    ''' <summary>
    ''' Load DataTable đăng nhập
    ''' </summary>
    Public Sub ListLoad()
        ' Khởi tạo thông số
        With JS_Common.JS_SVR
            .Svr.LoginID = JS_Common.JS_LoginID
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Online"
            .SqlParaClear()
            ListData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Đăng nhập tài khoản này ở nhiều nơi khác nhau
    ''' </summary>
    Public Function IsLoginCount() As Boolean
        ' This reloads ListData. IsLicensed reads ListData without loading it, so this method or
        ' ListLoad must run first.
        ListLoad()
        Dim nReturn As Boolean = True
        ' Matching is exact and case-sensitive. One row is the current session itself; two or more
        ' mean the same account is signed in on another machine too.
        Dim iRecord = From row In ListData Where row.Field(Of String)("UserID").Equals(JS_Common.JS_LoginID) Select row
        If iRecord.Count > 1 Then
            nReturn = False
            With New JS_ShowData
                .GridID = "ADUO"
                .Msg = "Tài khoản này đang đăng nhập ở máy khác."
                .Msg &= vbNewLine & "Anh/Chị vui lòng kiểm tra lại."
                .Data = iRecord.AsDataView
                .ShowDialog()
            End With
        End If
        Return nReturn
    End Function
    ''' <summary>
    ''' Kiểm tra xem đã đủ License chưa
    ''' </summary>
    Public Function IsLicensed() As Boolean
        Dim nReturn As Boolean = True

        ' Kiểm tra User Log On
        Dim i As Byte = ListData.Rows.Count
        ' The limit is inclusive. With iUser = 5, five signed-in rows pass and six fail.
        If i > JS_Common.JS_SVR.Svr.iUser Then
            nReturn = False
            With New JS_ShowData
                .GridID = "ADUO"
                .Msg = "Anh/Chị đã đăng nhập quá số lượng License đã đăng ký."
                .Msg &= vbNewLine & "     - Số lượng License đã đăng ký: " & JS_Common.JS_SVR.Svr.iUser.ToString
                .Msg &= vbNewLine & "     - Số lượng User đã đăng nhập: " & i.ToString
                .Data = ListData
                .ShowDialog()
            End With

        ElseIf DateDiff(DateInterval.Day, Today, JS_Common.JS_SVR.Svr.ExpDate) < 0 Then
            'Kiểm tra thời hạn sử dụng
            nReturn = False
            JS_Funs.JS_MsgBox("Thời hạn giấy phép sử dụng phần mềm đã hết." & vbNewLine _
                            & "Anh/Chị vui lòng liên hệ Người quản trị phần mềm," & vbNewLine _
                            & "Hoặc liên hệ Welvotro để biết thêm thông tin chi tiết." & vbNewLine _
                            & "   - Ngày hết hạn: " & JS_Common.JS_SVR.Svr.ExpDate, MsgBoxStyle.OkOnly, JS_MsgImage.Warning, JS_MsgButton.OKOnly)
        End If
        Return nReturn
    End Function

#End Region


End Class
