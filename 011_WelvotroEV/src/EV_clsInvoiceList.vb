' Tracks one voucher's e-invoice through stored procedures, first keyed by GAMRowID and then by
' EVMRowID. InvStatus or InvPrepared reads a row through RowRead, and that row supplies the
' EVMRowID that ConfirmPus, ConfirmDes and ConfirmGet send, so one of those two must run before
' any confirm. Each confirm writes to the database first and changes the matching properties only
' when the write succeeds, so the object follows what was stored.
Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' The e-invoice of one voucher (GAMRowID): its status, the data prepared for the service, and
''' the confirmations written back after the service issues, cancels or reports it.
''' InvoiceStatus: -1 unknown, 0 not issued, 1 issued, 2 and above cancelled.
''' </summary>
Public Class EV_clsInvoiceList
    Public Property GAMRowID As String = ""
    Public Property InvID As String = ""
    Public Property EVMRowID As String = ""
    Public Property VanGuiID As String = ""
    Public Property InvForm As String = ""
    Public Property InvSeri As String = ""
    Public Property InvNo As Integer = 0
    ''' <summary>
    ''' Stays -1 until InvStatus or InvPrepared reads the database, and InvStatus sets it back to -1
    ''' whenever the status call returns no table.
    ''' </summary>
    Public Property InvoiceStatus As Integer = -1

    ''' <summary>
    ''' Null columns become "" or 0, so a row with a null InvStatus reads as 0 (not issued), not as
    ''' -1. InvID is taken from the row only when empty, so a template the caller already chose is
    ''' kept.
    ''' </summary>
    Private Sub RowRead(ByVal vRow As DataRow)
        EVMRowID = JS_IsNull(vRow("EVMRowID"), "")
        VanGuiID = JS_IsNull(vRow("VanGuiID"), "")
        InvForm = JS_IsNull(vRow("InvForm"), "")
        InvSeri = JS_IsNull(vRow("InvSeri"), "")
        InvNo = CInt(JS_IsNull(vRow("InvNo"), 0))
        InvoiceStatus = CInt(JS_IsNull(vRow("InvStatus"), 0))
        If InvID.Equals("") Then InvID = JS_IsNull(vRow("InvID"), "")
    End Sub

    Public Sub InvStatus()
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvoice_Status"
            .SqlParaClear()
            .SqlParaAdd("@GAMRowID", GAMRowID)
            dt = .ReturnDataTable
        End With
        ' Nothing means the call failed, so the status becomes unknown. An empty table means the
        ' voucher has no e-invoice row yet, so its row key and number are cleared and the status
        ' is 0.
        If dt Is Nothing Then
            InvoiceStatus = -1
        ElseIf dt.Rows.Count = 0 Then
            EVMRowID = "" : VanGuiID = "" : InvNo = 0
            InvoiceStatus = 0
        Else
            RowRead(dt.Rows(0))
        End If
    End Sub

    ''' <summary>
    ''' Makes the voucher's e-invoice row (from the template InvID) and fills the tables
    ''' z[OutputName]_EV_tmpInvoiceM and _EV_tmpInvoiceD that the services' data are built from.
    ''' False when the voucher is missing, already issued or has no template.
    ''' </summary>
    Public Function InvPrepared() As Boolean
        Dim dt As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvoice_Prepare"
            .SqlParaClear()
            .SqlParaAdd("@GAMRowID", GAMRowID)
            .SqlParaAdd("@InvID", InvID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            dt = .ReturnDataTable
        End With
        ' The returned row fills the same properties as InvStatus, above all the EVMRowID that
        ' InvPub and the confirms use next.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return False
        RowRead(dt.Rows(0))
        Return True
    End Function

    ''' <summary>
    ''' The service's identity is stored against EVMRowID before it is copied here. For example, a
    ''' successful call with InvNo 15 leaves InvNo at 15 and InvoiceStatus at 1; a failed call
    ''' changes nothing.
    ''' </summary>
    Public Function ConfirmPus(ByVal inv As EV_InvInfo) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvoice_Pus"
            .SqlParaClear()
            .SqlParaAdd("@EVMRowID", EVMRowID)
            .SqlParaAdd("@VanGuiID", inv.VanGuiID)
            .SqlParaAdd("@InvForm", inv.InvForm)
            .SqlParaAdd("@InvSeri", inv.InvSeri)
            .SqlParaAdd("@InvNo", inv.InvNo)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            If Not .ExecNonTrans Then Return False
        End With
        VanGuiID = inv.VanGuiID : InvForm = inv.InvForm : InvSeri = inv.InvSeri : InvNo = inv.InvNo
        InvoiceStatus = 1
        Return True
    End Function

    ''' <summary>
    ''' A successful cancel sets the status to 2, the lowest cancelled value.
    ''' </summary>
    Public Function ConfirmDes(ByVal desNoted As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvoice_Des"
            .SqlParaClear()
            .SqlParaAdd("@EVMRowID", EVMRowID)
            .SqlParaAdd("@DesNoted", desNoted)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            If Not .ExecNonTrans Then Return False
        End With
        InvoiceStatus = 2
        Return True
    End Function

    ''' <summary>
    ''' Only form, series and number are stored and copied; VanGuiID and InvoiceStatus keep their
    ''' values.
    ''' </summary>
    Public Function ConfirmGet(ByVal inv As EV_InvInfo) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "EV_spInvoice_Get"
            .SqlParaClear()
            .SqlParaAdd("@EVMRowID", EVMRowID)
            .SqlParaAdd("@InvForm", inv.InvForm)
            .SqlParaAdd("@InvSeri", inv.InvSeri)
            .SqlParaAdd("@InvNo", inv.InvNo)
            .SqlParaAdd("@CreatorID", JS_LoginID)
            If Not .ExecNonTrans Then Return False
        End With
        InvForm = inv.InvForm : InvSeri = inv.InvSeri : InvNo = inv.InvNo
        Return True
    End Function
End Class
