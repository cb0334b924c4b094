' Loads and checks item data for one session and transaction, all through stored procedures run on
' the shared JS_SVR object. SessionID, TransID, MRowID, iData and the four Is flags must be set
' before calling the methods that send them. ItemLoad fills ListData and binds it to ListBind,
' while VirtLoad fills VirtData. Each IsOverBal check runs a query and, when it returns rows,
' shows them in a modal AP_frmShowData before returning True.
Imports Welvotro.Libs.JS_Common

Public Class IM_clsItemInstant
    Public Property SessionID As String
    Public Property TransID As String
    Public Property MRowID As String
    Public Property iData As Byte
    Public Property IsPO As Boolean
    Public Property IsSO As Boolean
    Public Property IsMF As Boolean
    Public Property IsMM As Boolean

    ''' <summary>
    ''' Each table starts empty; ItemLoad and VirtLoad replace the instance instead of filling it.
    ''' </summary>
    Public Property ListData As New DataTable
    Public Property VirtData As New DataTable
    Public Property ListBind As New BindingSource
    Public Sub ItemLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewInstant_Load"
            ' Clearing first keeps parameters from the previous command on the shared JS_SVR out
            ' of this one.
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            ListData = .ReturnDataTable
        End With
        ' ListData now refers to a new table, so it must be bound again; otherwise controls bound
        ' to ListBind would keep showing the previous table.
        ListBind.DataSource = ListData
    End Sub
    Public Sub VirtLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewVirtual_Load"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@IsPO", IsPO)
            .SqlParaAdd("@IsSO", IsSO)
            .SqlParaAdd("@IsMF", IsMF)
            .SqlParaAdd("@IsMM", IsMM)
            VirtData = .ReturnDataTable
        End With
    End Sub
    Public Function IsOverBal1() As Boolean
        ' When the setup flag IsDenyIBV is on, the Get1 query is skipped and the result, dialog
        ' included, comes from IsOverBal3.
        If AP_Shared.SetupIM.IsDenyIBV Then
            Return IsOverBal3()
        End If
        Dim tbl As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewInstant_Get1"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@iData", iData)
            tbl = .ReturnDataTable
        End With
        ' A Nothing result and an empty table both count as having no problem rows, so False is
        ' returned and no dialog is shown.
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            Dim fData = New AP_frmShowData()
            With fData
                .GridID = "IVMB"
                .Msg = "Một số mặt hàng bị xuất âm kho. Vui lòng kiểm tra lại."
                .Data = tbl
                ' ShowDialog blocks until the user closes the form, so True is returned only after
                ' the rows have been shown.
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Follows the same pattern as IsOverBal1, but it sends no SessionID, has no setup-flag
    ''' shortcut and uses its own message.
    ''' </summary>
    Public Function IsOverBal2() As Boolean
        Dim tbl As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewInstant_Get2"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@iData", iData)
            tbl = .ReturnDataTable
        End With
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            Dim fData = New AP_frmShowData()
            With fData
                .GridID = "IVMB"
                .Msg = "Một số mặt hàng sẽ bị âm kho nếu xóa phiếu này. Vui lòng kiểm tra lại."
                .Data = tbl
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Looks up rows by SessionID and MRowID only, and shows them under grid IVMV instead of IVMB.
    ''' </summary>
    Public Function IsOverBal3() As Boolean
        Dim tbl As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spViewInstant_Get3"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@MRowID", MRowID)
            tbl = .ReturnDataTable
        End With
        If tbl IsNot Nothing AndAlso tbl.Rows.Count > 0 Then
            Dim fData = New AP_frmShowData()
            With fData
                .GridID = "IVMV"
                .Msg = "Một số mặt hàng âm kho (tạm tính trừ đơn giữ hàng). Vui lòng kiểm tra lại."
                .Data = tbl
                .ShowDialog()
            End With
            Return True
        End If
        Return False
    End Function
End Class
