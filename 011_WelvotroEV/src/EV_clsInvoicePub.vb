Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.FR

''' <summary>
''' The program's own e-invoice (no outside service): numbers come from the distribution InvID
''' (EV_tblInvList), the invoice is printed through the report templates of ReportID
''' "EV_prtInvoice".
''' </summary>
Public Class EV_clsInvoicePub
    Public Property InvList As New EV_clsInvoiceList
    Public Property ParaFR As New JS_ParaFR

    ''' <summary>
    ''' Fills the print tables for the voucher and shows the report; iData carries the kind
    ''' (Constant.eInvType).
    ''' </summary>
    Public Function InvView(ByVal invType As Constant.eInvType) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_prtInvoice"
            .SqlParaClear()
            .SqlParaAdd("@GAMRowID", InvList.GAMRowID)
            .SqlParaAdd("@InvID", InvList.InvID)
            .SqlParaAdd("@InvType", CByte(invType))
            .SqlParaAdd("@SessionID", ParaFR.SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            If Not .ExecNonTrans Then Return False
        End With
        With ParaFR
            .MenuID = "EVA"
            .ReportID = "EV_prtInvoice"
            .MRowID = InvList.GAMRowID
            .iData = CByte(invType)
            .IsFooterPrt = JS_SetupAP.IsFooterPrt
        End With
        FR_MenuFR.ReportShow(ParaFR)
        Return True
    End Function

    ''' <summary>
    ''' Shows the issued invoice; nothing for one that is not issued.
    ''' </summary>
    Public Function InvOpen() As Boolean
        If InvList.InvoiceStatus <> 1 Then InvList.InvStatus()
        If InvList.InvoiceStatus <> 1 Then
            JS_MsgBox("Hóa đơn chưa phát hành.", MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)
            Return False
        End If
        Return InvView(Constant.eInvType.Signed)
    End Function

    ''' <summary>
    ''' Issues the invoice with the next number of InvID. Returns the step it stopped at: 1 not
    ''' prepared, 2 no number left (or the distribution is locked), 6 issued.
    ''' </summary>
    Public Function InvPub() As Byte
        If Not InvList.InvPrepared() Then
            JS_MsgBox("Không chuẩn bị được dữ liệu hóa đơn.", MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)
            Return 1
        End If
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvoice_Pub"
            .SqlParaClear()
            .SqlParaAdd("@EVMRowID", InvList.EVMRowID)
            .SqlParaAdd("@InvID", InvList.InvID)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            dt = .ReturnDataTable
        End With
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            JS_MsgBox("Mẫu hóa đơn " & InvList.InvID & " đã khóa hoặc hết số.", MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)
            Return 2
        End If
        InvList.InvStatus()
        JS_MsgBox("Đã phát hành hóa đơn số: " & CStr(InvList.InvNo), MsgBoxStyle.OkOnly, JS_MsgImage.IconWarning, JS_MsgButton.msbOkOnly)
        Return 6
    End Function
End Class
