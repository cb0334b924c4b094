' Issues, cancels and refreshes electronic invoices for the invoice held in InvPub by posting JSON
' to a remote invoice service through Hilo_Api. Each call runs the same path: serialize a
' Hilo_Data request, call the service, treat an empty reply as a transport failure, read the
' Hilo_ApiResult wrapper, then turn its Data into a Hilo_InvResult and hand the outcome back to
' InvPub through ConfirmPus, ConfirmDes or ConfirmGet. BranchID must be set before any call,
' because each request is made through a new Hilo_Api carrying it. Every outcome is reported to
' the user in one message box at the end.
Imports Welvotro.Libs
Imports Newtonsoft.Json

Public Class Hilo_Push
#Region "Properties"
    ''' <summary>
    ''' Copied into every Hilo_Api this class creates.
    ''' </summary>
    Public Property BranchID As String
    ''' <summary>
    ''' Created in New, so it is not Nothing unless a caller replaces it. Every service call reads
    ''' the current invoice from it and reports its result back to it.
    ''' </summary>
    Public Property InvPub As EV_clsInvoiceList
#End Region
    Public Sub New()
        InvPub = New EV_clsInvoiceList
    End Sub
    Public Function InvExcel() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns True only when the service accepts the invoice and ConfirmPus itself returns True;
    ''' every other path returns False.
    ''' </summary>
    Public Function InvPus() As Boolean
        Dim _rs As Boolean = False
        Dim _act As String = ""

        ' Each Do While True here runs at most once. Exit Do serves as an early jump to the shared
        ' message step after the loops.
        Do While True
            ' When the invoice is not ready, _act stays empty, so no message is shown and False is
            ' returned.
            If InvPub.InvPrepared() = False Then Exit Do

            Dim hlINV As New Hilo_Invoice()
            ' The form and series come from InvPub, while the XML body is built by a fresh
            ' Hilo_Invoice.
            Dim _params As New Hilo_Data With {
                .Pattern = InvPub.InvForm,
                .Serial = InvPub.InvSeri,
                .XmlData = hlINV.XmlInvoice()
            }
            Dim _data As Object = JsonConvert.SerializeObject(_params)
            Dim _statuscode As Net.HttpStatusCode = Net.HttpStatusCode.OK
            Dim _apicall As New Hilo_Api() With {
                .BranchID = BranchID
            }
            ' An empty reply is taken as failure. The message then shows _statuscode as an enum
            ' name, which still reads "OK" if CallApi left it unchanged.
            Dim _apiResult As String = _apicall.CallApi("api/hoadon/taohoadon", _data, _statuscode, RestSharp.Method.POST)
            Do While True
                If _apiResult.Equals("") Then
                    _act = "Phát hành hóa đơn gặp lỗi: " & _statuscode.ToString
                    Exit Do
                End If
                '...Convert data got
                Dim _obj As Hilo_ApiResult = JsonConvert.DeserializeObject(Of Hilo_ApiResult)(_apiResult)
                Do While True
                    ' On a rejection, the service's own Messages text becomes the user message.
                    If _obj.Success = False Then
                        _act = _obj.Messages
                        Exit Do
                    End If
                    '...Truong hop thanh cong

                    Dim _dataStr As String = _obj.Data.ToString()
                    ' Data arrives as a one-item list, so the "[" and "]" lines are stripped to
                    ' leave a single object that deserializes as Hilo_InvResult. ToString breaks
                    ' the lines with Environment.NewLine.
                    _dataStr = Replace(_dataStr, "[" & Environment.NewLine, "")
                    _dataStr = Replace(_dataStr, Environment.NewLine & "]", "")
                    Dim _invRs As Hilo_InvResult =
                            JsonConvert.DeserializeObject(Of Hilo_InvResult)(_dataStr)
                    ' The service's Fkey, form, series and number are stored back as the issued
                    ' invoice identity.
                    Dim _inv As New EV_InvInfo
                    With _inv
                        .VanGuiID = _invRs.Fkey
                        .InvForm = _invRs.Pattern
                        .InvSeri = _invRs.Serial
                        .InvNo = CInt(_invRs.No)
                    End With
                    ' The confirmation message below is set whatever ConfirmPus returns, but the
                    ' function's result follows ConfirmPus.
                    _rs = InvPub.ConfirmPus(_inv)
                    _act = "Đã phát hành hóa đơn số: " & _invRs.No
                    Exit Do
                Loop
                Exit Do
            Loop
            Exit Do
        Loop

        ' Success and failure texts alike appear here with the warning icon.
        If Not _act.Equals("") Then _
            JS_MsgBox(_act, MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)

        Return _rs
    End Function
    ''' <summary>
    ''' desNoted goes only to ConfirmDes and is never sent to the service.
    ''' </summary>
    Public Function InvDes(desNoted As String) As Boolean
        Dim _rs As Boolean = False
        Dim _act As String

        ' The invoice to cancel is identified only by InvPub.EVMRowID, sent as Fkey.
        Dim _params As New Hilo_Data With {
            .Fkey = InvPub.EVMRowID
        }
        Dim _data As Object = JsonConvert.SerializeObject(_params)
        Dim _statuscode As Net.HttpStatusCode = Net.HttpStatusCode.OK
        Dim _apicall As New Hilo_Api() With {
            .BranchID = BranchID
        }
        Dim _apiResult As String = _apicall.CallApi("api/business/cancelinv", _data, _statuscode, RestSharp.Method.POST)
        Do While True
            If _apiResult.Equals("") Then
                _act = "Hủy hóa đơn gặp lỗi: " & _statuscode.ToString
                Exit Do
            End If
            '...Convert data got
            Dim _obj As Hilo_ApiResult = JsonConvert.DeserializeObject(Of Hilo_ApiResult)(_apiResult)
            Do While True
                If _obj.Success = False Then
                    _act = _obj.Messages
                    Exit Do
                End If
                '...Truong hop thanh cong

                Dim _dataStr As String = _obj.Data.ToString()
                ' Same bracket stripping as in InvPus. For example, "[" newline "{...}" newline
                ' "]" becomes "{...}".
                _dataStr = Replace(_dataStr, "[" & Environment.NewLine, "")
                _dataStr = Replace(_dataStr, Environment.NewLine & "]", "")
                Dim _invRs As Hilo_InvResult =
                        JsonConvert.DeserializeObject(Of Hilo_InvResult)(_dataStr)
                ' The message is set before ConfirmDes runs, so it shows even if ConfirmDes
                ' returns False.
                _act = "Đã HỦY hóa đơn số: " & _invRs.No
                _rs = InvPub.ConfirmDes(desNoted)
                Exit Do
            Loop
            Exit Do
        Loop

        If Not _act.Equals("") Then _
            JS_MsgBox(_act, MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)

        Return _rs
    End Function
    ''' <summary>
    ''' Fetches the service's current form, series and number for InvPub's invoice and stores them
    ''' through ConfirmGet.
    ''' </summary>
    Public Function InvInfoGet() As Boolean
        Dim _rs As Boolean = False
        Dim _act As String = ""

        Do While True
            Dim _params As New Hilo_Data With {
                .Fkey = InvPub.EVMRowID
            }
            Dim _data As Object = JsonConvert.SerializeObject(_params)
            Dim _statuscode As Net.HttpStatusCode = Net.HttpStatusCode.OK
            Dim _apicall As New Hilo_Api() With {
                .BranchID = BranchID
            }
            ' A GET request that sends the key in the query string while still passing the
            ' serialized body.
            Dim _apiResult As String = _apicall.CallApi("api/business/invoiceinfo?fkey=" & Me.InvPub.EVMRowID,
                                                        _data, _statuscode, RestSharp.Method.GET)
            Do While True
                If _apiResult.Equals("") Then
                    _act = "Lấy thông tin hóa đơn gặp lỗi: " & _statuscode.ToString
                    Exit Do
                End If
                '...Convert data got
                Dim _obj As Hilo_ApiResult = JsonConvert.DeserializeObject(Of Hilo_ApiResult)(_apiResult)
                Do While True
                    If _obj.Success = False Then
                        _act = _obj.Messages
                        Exit Do
                    End If
                    '...Truong hop thanh cong

                    Dim _dataStr As String = _obj.Data.ToString()
                    _dataStr = Replace(_dataStr, "[" & Environment.NewLine, "")
                    _dataStr = Replace(_dataStr, Environment.NewLine & "]", "")
                    Dim _invRs As Hilo_InvResult =
                        JsonConvert.DeserializeObject(Of Hilo_InvResult)(_dataStr)
                    ' Unlike InvPus, VanGuiID is left unset here, and only form, series and number
                    ' are passed on.
                    Dim _inv As New EV_InvInfo
                    With _inv
                        .InvForm = _invRs.Pattern
                        .InvSeri = _invRs.Serial
                        .InvNo = CInt(_invRs.No)
                    End With
                    _rs = InvPub.ConfirmGet(_inv)
                    ' The number shown is the integer after CInt, not the raw text from the
                    ' service.
                    _act = "Đã cập nhật thông tin hóa đơn số: " & CStr(_inv.InvNo)
                    Exit Do
                Loop
                Exit Do
            Loop
            Exit Do
        Loop

        If Not _act.Equals("") Then _
            JS_MsgBox(_act, MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)

        Return _rs
    End Function
End Class
