''' <summary>
''' A dialog for choosing a server row and a date range before a print run. On load it seeds the
''' date pickers from Date1 and Date2, lays out the grid, loads List and binds txtSvrName to the
''' same list, so moving between rows changes the text and fires the handler that enables or
''' disables the three filter pickers. On print, BefRun validates the dates. The selected row's
''' SvrSQL, SvrType and SqlQuery and the picked dates are then copied into the public properties.
''' The three pickers are saved, MenuAllow.ParaFR is filled and EmpList_Get runs. Any failing step
''' leaves the dialog open; only full success sets DialogResult to OK.
''' </summary>
Public Class HT_frmMachineTime1Svr
#Region "Get/Set dữ liệu-Control"
    Private Property List As HT_clsMachineTimeSvr = New HT_clsMachineTimeSvr
    ''' <summary>
    ''' On entry this is the starting value of cldDate1 and also the earliest date BefRun accepts;
    ''' after a successful print it holds the picked date.
    ''' </summary>
    Public Property Date1 As Date
    Public Property Date2 As Date
    Public Property SvrSQL As String
    Public Property SvrType As String
    Public Property SqlQuery As String
    Public Property IsReGet As Boolean
#End Region
#Region "Tìm kiếm dữ liệu"
    Private Sub IniGrid()
        dgcList.Dock = Windows.Forms.DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = "HT31M"
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    Private Sub DataBind()
        ' Binds to List.ListBind, which DataFind has just loaded; when the current row changes,
        ' the text changes and txtSvrName_TextChanged re-evaluates SvrType.
        txtSvrName.DataBindings.Add(New Binding("Text", List.ListBind, "SvrName", True))
    End Sub
    Private Sub DataFind()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
    End Sub
#End Region
#Region "Cập nhật dữ liệu"
    Private Function BefRun() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        If Libs.JS_Funs.JS_ErrorValidate(txtSvrName, "") Then Return False
        Dim r As New Libs.JS_MsgResult
        ' DateDiff by day counts calendar-day boundaries, so a picked date two days before Date1
        ' gives -2 and is rejected.
        If DateDiff(DateInterval.Day, Date1, cldDate1.DateTime) < 0 Then
            r.Msg1 = "Từ ngày phải >= " & Date1.ToShortDateString
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, r.Msg)
            Return False
        End If
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            r.Msg1 = "Từ ngày phải <= Đến ngày."
            r.Msg2 = "From date must be <= To date."
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, r.Msg)
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate2, r.Msg)
            Return False
        End If
        ' Spans up to 33 days pass: 1 Jan to 3 Feb gives 33 and is allowed, while 1 Jan to 4 Feb
        ' gives 34 and is rejected.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) > 33 Then
            r.Msg1 = "Dữ liệu nhận chấm công <= 32 ngày."
            r.Msg2 = "From date - To date must be the same Month."
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, r.Msg)
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate2, r.Msg)
            Return False
        End If
        Dim par As New Libs.JS_ParaFR
        With par
            .BranchID = Libs.JS_Common.JS_BranchID
            .MenuID = MenuAllow.MenuID
            .Date1 = cldDate1.DateTime()
            .iFilter = 2
        End With
        ' The same par is reused for both ends; only Date1 changes, so the start and end dates are
        ' checked under the same branch, menu and filter.
        r = Libs.JS_Funs.JS_DateLocked(par)
        If r.IsTrue Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, r.Msg)
            Return False
        End If
        par.Date1 = cldDate2.DateTime()
        r = Libs.JS_Funs.JS_DateLocked(par)
        If r.IsTrue Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate2, r.Msg)
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Lấy danh sách nhân viên"
    ''' <summary>
    ''' Returns the result of ExecNonTrans. Its SessionID, DepartID and StaffID come from
    ''' MenuAllow.ParaFR, so the print handler must fill ParaFR before calling it.
    ''' </summary>
    Private Function EmpList_Get() As Boolean
        With Libs.JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HR_rptEmpList"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", MenuAllow.ParaFR.SessionID)
            .SqlParaAdd("@Date1", cldDate1.DateTime)
            .SqlParaAdd("@Date2", cldDate2.DateTime)
            .SqlParaAdd("@DepartID", MenuAllow.ParaFR.DepartID)
            .SqlParaAdd("@JobTitleID", "%")
            .SqlParaAdd("@EmpID", MenuAllow.ParaFR.StaffID)
            .SqlParaAdd("@iQuited", 1)
            .SqlParaAdd("@IsBranch", 1)
            .SqlParaAdd("@UserID", Libs.JS_Common.JS_LoginID)
            .SqlParaAdd("@OutputName", Libs.JS_Common.JS_OutputName)
            Return .ExecNonTrans()
        End With
    End Function
#End Region
#Region "Sự kiện-Event"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With AP_Branch1
            .Listed.SessionID = MenuAllow.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADB"
            .Listed.FilterID = "ADB"
        End With
        With AP_Depart
            .Listed.SessionID = MenuAllow.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "ADD"
            .Listed.FilterID = "ADD"
        End With
        With AP_EmpList
            .Listed.SessionID = MenuAllow.ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "HRE"
            .Listed.FilterID = "HRE"
            .Listed.Except = "(IsQuited=0)"
        End With
        cldDate1.DateTime = Date1
        cldDate2.DateTime = Date2
        IniGrid()
        DataFind()
        DataBind()
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefRun() Then Exit Sub
        Dim rowM As DataRow = List.ListPosition()
        Date1 = cldDate1.DateTime
        Date2 = cldDate2.DateTime
        SvrSQL = rowM.Item("SvrSQL")
        SvrType = rowM.Item("SvrType")
        SqlQuery = rowM.Item("SqlQuery")
        ' Each picker is saved in turn, and the first one that fails stops the print before ParaFR
        ' or the procedure is touched.
        If Not AP_Branch1.DataSave() Then Exit Sub
        If Not AP_Depart.DataSave() Then Exit Sub
        If Not AP_EmpList.DataSave() Then Exit Sub
        ' Filled before EmpList_Get, which reads DepartID and StaffID from here; the picker texts
        ' become the procedure's department and employee filters.
        With MenuAllow.ParaFR
            .ModuleID = "HT"
            .MenuID = MenuAllow.MenuID
            .Date1 = cldDate1.DateTime()
            .Date2 = cldDate2.DateTime()
            .DepartID = AP_Depart.Text
            .StaffID = AP_EmpList.Text
        End With
        If Not EmpList_Get() Then Exit Sub
        ' Setting DialogResult closes a modal form, and the caller can then read Date1, Date2,
        ' SvrSQL, SvrType and SqlQuery.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub txtSvrName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSvrName.TextChanged
        Dim rowM As DataRow = List.ListPosition()
        ' A SvrType of "LNK" disables the branch, department and employee pickers; any other value
        ' enables them again.
        Select Case rowM.Item("SvrType")
            Case "LNK"
                AP_Branch1.Enabled = False
                AP_Depart.Enabled = False
                AP_EmpList.Enabled = False
            Case Else
                AP_Branch1.Enabled = True
                AP_Depart.Enabled = True
                AP_EmpList.Enabled = True
        End Select

    End Sub
#End Region
End Class
