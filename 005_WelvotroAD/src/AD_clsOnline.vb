' Lists the users currently online and, when a login server can be reached, copies each user's
' connect time, app date and line ID onto their row. The constructor picks the login server
' connection once. ListLoad must run before IsLoginCount or IsLicensed, because both read
' ListData. Each check returns False and shows a dialog or message box when it fails.
Option Compare Text

Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class AD_clsOnline
    Public Property JS_Welvotro As String() = {"j", "J", "<SECRET>"}

    Public Property ListData As DataTable
    Private Property AD_SVR As New JS_SqlSvr


    ''' <summary>
    ''' Tries customer ID SVR1 first and switches to SVR2 only when that connection check fails. The
    ''' second check's result is not kept here, so SvrLoginGet tests the connection again.
    ''' </summary>
    Public Sub New()
        With AD_SVR
            .Svr.IsShowEx = False
            .CustomerID = "SVR1"

            If Not .IsConnected Then
                .CustomerID = "SVR2"
                .IsConnected()
            End If
        End With
    End Sub

    Public Sub ListLoad()
        With JS_SVR
            .Svr.LoginID = JS_LoginID
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spUserList_Online"
            .SqlParaClear()
            ListData = .ReturnDataTable
        End With

        Dim dtbLoginData As DataTable = SvrLoginGet()
        If dtbLoginData Is Nothing Then Return

        ' For each online row, the inner loop stops at the first login row with the same UserID.
        ' The <> comparison ignores case under Option Compare Text. Rows with no match keep the
        ' values loaded from the list procedure.
        For Each row As DataRow In ListData.Rows
            For Each lrow As DataRow In dtbLoginData.Rows
                If row("UserID") <> lrow("UserID") Then
                    Continue For
                Else
                    row("Connect_time") = lrow("LoginDate")
                    row("AppDate") = lrow("AppDate")
                    row("LineID") = lrow("LineID")
                    Exit For
                End If
            Next
        Next

    End Sub

    Private Function SvrLoginGet() As DataTable
        With AD_SVR
            ' If neither server connected, returning Nothing makes ListLoad skip the merge.
            If Not .IsConnected Then Return Nothing

            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MRP_User_Get"
            .SqlParaClear()
            .SqlParaAdd("@CustomerID", JS_SVR.CustomerID)

            Return .ReturnDataTable
        End With
    End Function

    Public Function IsLoginCount() As Boolean
        Dim isTrue As Boolean = True
        Dim rows = From row In ListData
                  Where row.Field(Of String)("UserID").Equals(JS_LoginID)
                  Select row

        ' One row is normal. The same login on two machines gives a Count of 2, which fails the
        ' check and shows only those rows.
        If rows.Count > 1 Then
            isTrue = False
            With New AP.AP_frmShowData
                .GridID = "ADUO"
                .Msg = "Tài khoản này đang đăng nhập ở máy khác."
                .Msg = .Msg & vbNewLine & "Anh/Chị vui lòng kiểm tra lại."
                .Data = rows.AsDataView
                .ShowDialog()
            End With
        End If

        Return isTrue

    End Function

    Public Function IsLicensed() As Boolean
        Dim isTrue As Boolean = True

        Dim iLicense As Byte = CByte(ListData.Rows.Count)
        ' For customer IDs starting with BBTD, the licensed limit is overwritten with 75 before
        ' the comparison.
        If JS_CustomerID.StartsWith("BBTD") Then
            JS_SVR.Svr.iUser = 75
        End If

        If iLicense > JS_SVR.Svr.iUser Then
            isTrue = False
            With New AP.AP_frmShowData
                .GridID = "ADUO"
                .Msg = "Anh/Chị đã đăng nhập quá số lượng License đã đăng ký."
                .Msg = .Msg & vbNewLine & "     - Số lượng License đã đăng ký: " & JS_SVR.Svr.iUser.ToString
                .Msg = .Msg & vbNewLine & "     - Số lượng User đã đăng nhập: " & iLicense.ToString
                .Data = ListData
                .ShowDialog()
            End With

        ElseIf DateDiff(DateInterval.Day, Today, JS_SVR.Svr.ExpDate) < 0 Then
            isTrue = False
            JS_MsgBox("Thời hạn giấy phép sử dụng phần mềm đã hết." & vbNewLine & _
                      "Anh/Chị vui lòng liên hệ Người quản trị phần mềm," & vbNewLine & _
                      "Hoặc liên hệ Welvotro để biết thêm thông tin chi tiết." & vbNewLine & _
                      "   - Ngày hết hạn: " & JS_SVR.Svr.ExpDate, MsgBoxStyle.OkOnly, JS_MsgImage.Information, JS_MsgButton.OK)
        End If

        Return isTrue
    End Function
End Class
