' Loads, edits, checks and saves debt records through stored procedures on the shared JS_SVR
' object. The records are held in ListData and shown through ListBind. Added or copied rows are
' appended to ListData and made the current position. ListPosition resolves that current row for
' saving, deleting and the duplicate check, while ListRead and ListWrite move values between that
' row and the bound controls. Each database method clears JS_SVR's parameters before adding its
' own. Row methods index columns by name, so ListLoad or ListExcel should first fill ListData and
' bind it.
Imports System.Data.SqlClient
Imports System.Windows.Forms.BindingSource
Imports Welvotro.SVR
Imports Welvotro.Libs
Imports Welvotro.FR.FR_MenuFR

''' <summary>
''' Data Class xử lý table DM_tblDebtList
''' </summary>
''' <remarks></remarks>
Public Class DM_clsDebtList

#Region "Declare"
    Public Property iSave As Byte

    ''' <summary>
    ''' Fixed value sent as the transaction or menu ID, stamped on new and copied rows, and used as
    ''' the report ID when printing.
    ''' </summary>
    Private Property TransID As String = "DM"
    Public Property ListData As DataTable = New DataTable
    Public Property ListBind As BindingSource = New BindingSource
#End Region

#Region "List Function"
    ''' <summary>
    ''' Replaces ListData with the procedure's result for the caller's where text and this login,
    ''' then rebinds ListBind; unsaved edits in the previous table are dropped.
    ''' </summary>
    Public Sub ListLoad(where As String)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@Where", where)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

    '01
    ''' <summary>
    ''' thêm một chứng từ mới
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim objRow = ListData.NewRow
        ' The row goes through JS_FixNull before the defaults below, so fields not set here keep
        ' whatever that call leaves in them.
        JS_FixNull(objRow)

        With objRow
            ' New rows start in VND at rate 1, with today's date for discount, due and invoice
            ' dates, and iData 1.
            .Item("OrglID") = "VND" 'Đơn vị tiền  
            .Item("OrglRate") = 1 'Tỷ giá 
            .Item("TransID") = TransID
            .Item("BranchID") = JS_BranchID
            .Item("DisDate") = JS_CurrentDate
            .Item("DueDate") = JS_CurrentDate
            .Item("InvDate") = JS_CurrentDate
            .Item("iData") = 1
        End With

        ' Appending and then moving to the last position makes the new row current, so
        ' ListPosition and a later ListSave target it; ListRead then refreshes the bound controls.
        ListData.Rows.Add(objRow)
        ListBind.MoveLast()
        ListRead()

        Return objRow
    End Function

    '02
    ''' <summary>
    ''' Copy chứng từ
    ''' </summary>
    Public Function ListCopy() As DataRow
        ' With no current row this copies a detached blank row from ListPosition.
        Dim objRowInput = ListPosition()

        Dim objRow = ListData.NewRow
        JS_CopyRow(objRowInput, objRow)

        With objRow
            ' The copy drops the source's DebtID and RefID so it does not carry that record's
            ' keys.
            .Item("DebtID") = ""
            .Item("RefID") = ""
            .Item("TransID") = TransID
        End With
        ListData.Rows.Add(objRow)
        ListBind.MoveLast()
        ListRead()

        Return objRow
    End Function

    '03
    ''' <summary>
    ''' Xác định vị trí 
    ''' </summary>
    Public Function ListPosition() As DataRow
        Dim objRow As DataRow

        ' With no current position, such as an empty list, a blank detached row is returned
        ' instead of failing; it is never added to ListData.
        If ListBind.Position < 0 Then
            objRow = ListData.NewRow
            JS_FixNull(objRow)
            Return objRow
        End If

        objRow = CType(ListBind.Current, DataRowView).Row
        ' A deleted or detached current row is purged by AcceptChanges and the lookup retried,
        ' ending in the blank-row branch once nothing is left. AcceptChanges also commits every
        ' pending change in the table, resetting all row states to Unchanged.
        If objRow.RowState = DataRowState.Deleted OrElse objRow.RowState = DataRowState.Detached Then
            ListData.AcceptChanges()
            Return ListPosition()
        Else
            Return objRow
        End If
    End Function

    '04
    ''' <summary>
    ''' Định dạng lại dữ liệu 
    ''' </summary>
    Public Sub ListRead()
        ' Commits pending edits, then reloads each bound control from the data, so values set in
        ' code (as in ListAdd or ListSave) appear on screen.
        ListBind.EndEdit()
        For Each obj As Binding In ListBind.CurrencyManager.Bindings
            obj.ReadValue()
        Next
    End Sub

    '05
    ''' <summary>
    ''' Ghi giá trị từ control vào dữ liệu 
    ''' </summary>
    Public Sub ListWrite()
        ' Pushes each control's value into the bound row; run this before ListSave so typed values
        ' reach the row it reads.
        ListBind.EndEdit()
        For Each obj As Binding In ListBind.CurrencyManager.Bindings
            obj.WriteValue()
        Next
    End Sub

    '06
    ''' <summary>
    ''' Xóa phiếu 
    ''' </summary>
    Public Function ListDel() As Boolean
        ' Only the database record is deleted; the row stays in ListData until the list is
        ' reloaded or it is removed.
        Dim objRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Del"
            .SqlParaClear()
            .SqlParaAdd("@MenuID", TransID)
            .SqlParaAdd("@DebtID", objRow("DebtID"))
            .SqlParaAdd("@RefID", objRow("RefID"))
            ListDel = .ExecNonTrans
        End With
    End Function

    '20
    ''' <summary>
    ''' Lưu thông tin chung 
    ''' </summary>
    Public Function ListSave() As Boolean
        ' Sends every field of the current row, plus the login as creator and the iSave flag.
        Dim objRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Save"
            .SqlParaClear()
            .SqlParaAdd("@DebtID", objRow("DebtID"))
            .SqlParaAdd("@RefID", objRow("RefID"))
            .SqlParaAdd("@RefDate", objRow("RefDate"))
            .SqlParaAdd("@DebtDate", objRow("DebtDate"))
            .SqlParaAdd("@DebtAcctID", objRow("DebtAcctID"))
            .SqlParaAdd("@DealObjID", objRow("DealObjID"))
            .SqlParaAdd("@DebtObjID", objRow("DebtObjID"))
            .SqlParaAdd("@StaffID", objRow("StaffID"))
            .SqlParaAdd("@CreditID", objRow("CreditID"))
            .SqlParaAdd("@OrglID", objRow("OrglID"))
            .SqlParaAdd("@OrglRate", objRow("OrglRate"))
            .SqlParaAdd("@TransID", objRow("TransID"))
            .SqlParaAdd("@BranchID", objRow("BranchID"))
            .SqlParaAdd("@ProjID", objRow("ProjID"))
            .SqlParaAdd("@DisDate", objRow("DisDate"))
            .SqlParaAdd("@DueDate", objRow("DueDate"))
            .SqlParaAdd("@DisPer", objRow("DisPer"))
            .SqlParaAdd("@InvForm", objRow("InvForm"))
            .SqlParaAdd("@InvSeri", objRow("InvSeri"))
            .SqlParaAdd("@InvNo", objRow("InvNo"))
            .SqlParaAdd("@InvDate", objRow("InvDate"))
            .SqlParaAdd("@InvRemark", objRow("InvRemark"))
            .SqlParaAdd("@iData", objRow("iData"))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@iSave", iSave)

            Dim dt = .ReturnDataTable
            ' When a row comes back, its DebtID is written into the current row so later saves and
            ' ListExists refer to the stored record; the result is that row's IsReturn flag, and
            ' False when nothing is returned.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' button save thêm
                objRow("DebtID") = dt.Rows(0)("DebtID")
                ListRead()

                ' kiểm tra có trả về cờ lưu và nhặp tiếp không
                ListSave = CBool(dt.Rows(0)("IsReturn"))
            Else
                ListSave = False
            End If

        End With
    End Function

    '21
    ''' <summary>
    ''' Kiểm tra số chứng từ đã tồn tại hay chưa
    ''' </summary>
    Public Function ListExists() As Boolean
        Dim objRow = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' True when another record (different DebtID) already has this RefID. A new row with
            ' an empty DebtID matches every record using the same RefID.
            .SqlText = "SELECT RefID FROM DM_tblDebtList WHERE ((RefID=@RefID) AND (DebtID<>@DebtID))"
            .SqlParaClear()
            .SqlParaAdd("@DebtID", objRow("DebtID"))
            .SqlParaAdd("@RefID", objRow("RefID"))

            Dim dt = .ReturnDataTable
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

#End Region

#Region "Excel"
    '01
    ''' <summary>
    '''Hàm load dữ liệu import từ Excel ra lưới
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ListExcel()

        ' Replaces ListData with the import result for this login and JS_OutputName, bound the
        ' same way as ListLoad.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Imp"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            ListData = .ReturnDataTable
            ListBind.DataSource = ListData
        End With
    End Sub

#End Region

#Region "Other Function"
    ''' <summary>
    '''  Đếm số records có trong GrdList
    ''' </summary>
    Public Function ListCount() As Integer
        ' Returns 0 when no table exists; the count includes rows marked deleted until
        ' AcceptChanges removes them.
        If ListData Is Nothing Then Return 0
        Return ListData.Rows.Count
    End Function

    ''' <summary>
    ''' - Thực hiện việc in ấn
    ''' - Người thực hiện chỉ cần gọi hàm thực hiện in mà không cần biết cách thực hiện
    ''' </summary>
    Public Sub ListPrint()
        ' The report is chosen by TransID alone.
        ReportShow(New JS_ParaFR With {.ReportID = TransID})
    End Sub
#End Region

End Class
