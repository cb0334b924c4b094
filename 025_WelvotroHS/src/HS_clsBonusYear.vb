' Maintains yearly bonus records: a master table of settings per year and department, plus a
' detail table of per-employee monthly amounts and bonus. Master rows live in ListData and reach
' form controls through ListBind, and ListPosition supplies the current row to nearly every other
' method. Add and copy only append rows locally; ListSave sends the current row to a stored
' procedure and writes the returned key back into it. Detail rows are loaded, computed or imported
' into DetailData, then sent by DetailSave tagged with SessionID. ListRead and ListWrite move
' values between the bound controls and the current row, and several methods call them around
' their data changes.
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Windows.Forms

Public Class HS_clsBonusYear
    '*******************************************************************
    '員工年終獎
    '*******************************************************************

    Public Property SessionID As String
    Public Property MenuID As String
    Public Property iSave As Byte
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource

    ''' <summary>
    ''' DetailData is created here as well, so DetailNew and DetailSave find a table rather than
    ''' Nothing before any detail load has run.
    ''' </summary>
    Public Sub New()
        ListBind = New BindingSource
        ListData = New DataTable
        DetailData = New DataTable
    End Sub
    ''' <summary>
    ''' 查詢資料(主檔+明細檔)
    ''' </summary>
    ''' <param name="_Where">查詢條件(傳入WHERE以後的 String ）</param>
    Private Sub ListQuery(ByVal _Where As String, ByVal IsTemp As Boolean)
        ' Both modes call the same find procedure with the same parameters; only what is done with
        ' the result differs.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYear_Find"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@Where", _Where)
            If IsTemp Then
                '取暫存資料
                Dim dt As New DataTable
                ' In temp mode only the first returned row is used, and it is handed to
                ' JS_UpdateRow with the current row and the key column name MRowID; ListData and
                ' ListBind are left in place.
                dt = .ReturnDataTable()
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    JS_UpdateRow(dt.Rows(0), ListPosition(), "MRowID")
                End If
            Else
                ' Replacing ListData means any earlier row references, such as ones returned by
                ' ListAdd, no longer belong to the bound table.
                ListData = .ReturnDataTable()
                ListBind.DataSource = ListData
            End If
        End With
    End Sub
    Public Sub ListLoad(ByVal _Where As String)
        Call ListQuery(_Where, False)
    End Sub
    Public Sub ListEdit()
        Dim row As DataRow
        Dim Mask As String

        row = ListPosition()
        ' Single quotes in the key are doubled so the literal stays closed; for example a key of
        ' A'1 yields " WHERE (H.MRowID='A''1')".
        Mask = " WHERE (H.MRowID='" & Replace(row("MRowID").ToString(), "'", "''") & "')"
        Call ListQuery(Mask, True)
    End Sub
    ''' <summary>
    ''' 新增Master記錄
    ''' </summary>
    Public Function ListAdd() As DataRow
        Dim row As DataRow
        row = ListData.NewRow
        With row
            ' An empty MRowID marks the row as not yet saved; ListSave fills in the key returned
            ' by the server.
            .Item("MRowID") = ""

            .Item("DepartID") = ""
            .Item("BranchID") = ""

            ' Defaults: the current calendar year, a rate of 100, and salary types S and A plus
            ' allowance switched on while the other flags start at 0.
            .Item("YearID") = Today.Year
            .Item("BonusRate") = 100
            .Item("IsSalaryS") = 1
            .Item("IsSalaryA") = 1
            .Item("IsSalaryTN") = 0
            .Item("IsSalaryBSC") = 0
            .Item("IsAllowance") = 1
            .Item("IsInsur") = 0
            .Item("IsUFee") = 0
            .Item("Memo1") = ""
            .Item("Memo2") = ""
            .Item("CreatorID") = JS_LoginID
        End With
        ' The row is appended to ListData, and MoveLast plus ListRead move the binding to the new
        ' row and refresh the controls.
        ListData.Rows.Add(row)
        ListBind.MoveLast()
        Call ListRead()
        Return row
    End Function
    ''' <summary>
    ''' 複製Master記錄
    ''' </summary>
    Public Function ListCopy() As DataRow
        ' oRow1 is the row being copied; oRow2 gets a blank key, department and branch, so saving
        ' it creates a separate record.
        Dim oRow1, oRow2 As DataRow
        oRow1 = ListPosition()
        oRow2 = ListData.NewRow
        With oRow2
            .Item("MRowID") = ""

            .Item("DepartID") = ""
            .Item("BranchID") = ""

            .Item("BonusRate") = 100

            .Item("BonusRate") = oRow1("BonusRate")
            .Item("IsSalaryS") = oRow1("IsSalaryS")
            .Item("IsSalaryA") = oRow1("IsSalaryA")
            .Item("IsSalaryTN") = oRow1("IsSalaryTN")
            .Item("IsSalaryBSC") = oRow1("IsSalaryBSC")
            .Item("IsAllowance") = oRow1("IsAllowance")
            .Item("IsInsur") = oRow1("IsInsur")
            .Item("IsUFee") = oRow1("IsUFee")
            .Item("Memo1") = oRow1("Memo1")
            .Item("Memo2") = oRow1("Memo2")

            .Item("CreatorID") = JS_LoginID
        End With
        ListData.Rows.Add(oRow2)
        ListBind.MoveLast()
        Call ListRead()
        Return oRow2
    End Function
    ''' <summary>
    ''' 刪除Maste記錄
    ''' </summary>
    Public Function ListDel() As Boolean
        Dim row As DataRow
        Dim ok As Boolean

        row = ListPosition()
        ' The result is whatever ExecNonQuery returns; ListData is not changed here, so the caller
        ' has to remove or reload the row.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYear_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@MenuID", MenuID)
            ok = .ExecNonQuery()
        End With
        Return ok
    End Function
    Public Function ListSave() As Boolean
        Dim dt As New DataTable
        Dim row As DataRow
        row = ListPosition()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYear_Save"
            .SqlParaClear()

            ' The current row's values are sent as they stand in the row, so a caller that has
            ' just edited controls would run ListWrite first, as Detail_Get does.
            .SqlParaAdd("@MRowID", row("MRowID"))

            .SqlParaAdd("@BranchID", row("BranchID"))
            .SqlParaAdd("@DepartID", row("DepartID"))

            .SqlParaAdd("@YearID", row("YearID"))
            .SqlParaAdd("@BonusRate", row("BonusRate"))
            .SqlParaAdd("@IsSalaryS", row("IsSalaryS"))
            .SqlParaAdd("@IsSalaryA", row("IsSalaryA"))
            .SqlParaAdd("@IsSalaryTN", row("IsSalaryTN"))
            .SqlParaAdd("@IsSalaryBSC", row("IsSalaryBSC"))
            .SqlParaAdd("@IsAllowance", row("IsAllowance"))
            .SqlParaAdd("@IsInsur", row("IsInsur"))
            .SqlParaAdd("@IsUFee", row("IsUFee"))

            .SqlParaAdd("@Memo1", row("Memo1"))
            .SqlParaAdd("@Memo2", row("Memo2"))

            .SqlParaAdd("@CreatorID", JS_LoginID)

            .SqlParaAdd("@iSave", iSave)
            .SqlParaAdd("@MenuID", MenuID)
            .SqlParaAdd("@SessionID", SessionID)

            dt = .ReturnDataTable()
        End With

        ' An empty result counts as a failed save. Otherwise the returned MRowID replaces the
        ' row's key, which for a new row is still blank, and IsReturn decides the result.
        If dt.Rows.Count > 0 Then
            row("MRowID") = dt.Rows(0).Item("MRowID")
            Call ListWrite()
            Return CBool(dt.Rows(0).Item("IsReturn"))
        Else
            Return False
        End If

    End Function
    Public Sub ListRead()
        Dim myBinding As Binding
        ' EndEdit commits the pending edit before each binding re-reads its value from the data
        ' source into its control.
        ListBind.EndEdit()
        For Each myBinding In ListBind.CurrencyManager.Bindings
            myBinding.ReadValue()
        Next
    End Sub
    Public Sub ListWrite()
        Dim myBinding As Binding
        ListBind.EndEdit()
        ' WriteValue pushes each control's value into the current row, the opposite direction to
        ' ListRead.
        For Each myBinding In ListBind.CurrencyManager.Bindings
            myBinding.WriteValue()
        Next
    End Sub
    Public Function ListPosition() As DataRow
        Dim row As DataRow
        ' With nothing bound, a fresh row is returned that is not added to ListData, so callers
        ' can still read column values without a null check.
        If ListBind.Count <= 0 Then
            '沒有資料的新增方式
            row = ListData.NewRow
            Return row
        Else
            row = CType(ListBind.Current, DataRowView).Row

            ' AcceptChanges drops deleted rows from ListData, and the recursive call then reads
            ' whatever row ListBind is positioned on afterwards.
            If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                ListData.AcceptChanges()    '以接受更變，重新設定使這筆資料消失
                row = ListPosition()        '這時重新取得的資料會，回到第一筆
            End If
            Return row
        End If
    End Function

    Public Function ListCount() As Integer
        ' Returns 0 when no binding source exists; otherwise the count of rows ListBind exposes.
        If ListBind Is Nothing Then
            Return 0
        Else
            Return ListBind.Count
        End If
    End Function

    Public Sub ListPrint()
        Dim ok As Boolean
        ' The report is shown only after the print procedure reports success; it is opened by
        ' MenuID.
        ok = RunSP()
        If ok = False Then Exit Sub
        Dim ONewPara As New JS_ParaFR With {.ReportID = MenuID}
        FR.MenuFR.ReportShow(ONewPara)
    End Sub

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_prtBonusYear"
            .SqlParaClear()
            ' SessionID and JS_OutputName are the only inputs, so the print procedure works from
            ' data stored under the session rather than from ListData.
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonQuery()
        End With
    End Function
#Region "Detail"
    ''' <summary>
    ''' Detail Data
    ''' </summary>
    Public Property DetailData As DataTable
    ''' <summary>
    ''' 取得BonusYearDetail資料
    ''' </summary>
    Public Sub DetailLoad()
        Dim row As DataRow

        ' Details always follow the current master row's key; @IsTemp is fixed at 0 here.
        row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYearDetail_Load"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", row("MRowID"))
            .SqlParaAdd("@IsTemp", 0)
            DetailData = .ReturnDataTable()
        End With
    End Sub

    Public Function DetailSave() As Boolean
        For i As Integer = 0 To DetailData.Rows.Count - 1
            ' Rows that are not deleted and still Unchanged are marked Added, so every remaining
            ' row is handed to the save, including rows that were only loaded. Deleted rows keep
            ' their state.
            If DetailData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If DetailData.Rows(i).RowState = DataRowState.Unchanged Then
                DetailData.Rows(i).SetAdded()
            End If
            DetailData.Rows(i).EndEdit()
        Next
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYearDetail_Save"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' Each parameter names the DetailData column it is paired with, so the column names in
            ' the table must match these strings.
            .SqlParaAdd("@EmpRowID", SqlDbType.VarChar, 15, "EmpRowID")
            .SqlParaAdd("@SalaryAmt01", SqlDbType.Decimal, 18, "SalaryAmt01")
            .SqlParaAdd("@SalaryAmt02", SqlDbType.Decimal, 18, "SalaryAmt02")
            .SqlParaAdd("@SalaryAmt03", SqlDbType.Decimal, 18, "SalaryAmt03")
            .SqlParaAdd("@SalaryAmt04", SqlDbType.Decimal, 18, "SalaryAmt04")
            .SqlParaAdd("@SalaryAmt05", SqlDbType.Decimal, 18, "SalaryAmt05")
            .SqlParaAdd("@SalaryAmt06", SqlDbType.Decimal, 18, "SalaryAmt06")
            .SqlParaAdd("@SalaryAmt07", SqlDbType.Decimal, 18, "SalaryAmt07")
            .SqlParaAdd("@SalaryAmt08", SqlDbType.Decimal, 18, "SalaryAmt08")
            .SqlParaAdd("@SalaryAmt09", SqlDbType.Decimal, 18, "SalaryAmt09")
            .SqlParaAdd("@SalaryAmt10", SqlDbType.Decimal, 18, "SalaryAmt10")
            .SqlParaAdd("@SalaryAmt11", SqlDbType.Decimal, 18, "SalaryAmt11")
            .SqlParaAdd("@SalaryAmt12", SqlDbType.Decimal, 18, "SalaryAmt12")
            .SqlParaAdd("@SalaryAmt", SqlDbType.Decimal, 18, "SalaryAmt")
            .SqlParaAdd("@SalaryAVG", SqlDbType.Decimal, 18, "SalaryAVG")
            .SqlParaAdd("@BonusAmt", SqlDbType.Decimal, 18, "BonusAmt")

            Return .TableSave(DetailData)
        End With
    End Function

    Public Function DetailNew() As DataRow
        Dim row As DataRow
        ' New detail rows start with a blank employee and zero amounts, and are added to
        ' DetailData right away in the Added state.
        row = DetailData.NewRow
        With row
            .Item("EmpRowID") = ""
            .Item("SalaryAmt01") = 0
            .Item("SalaryAmt02") = 0
            .Item("SalaryAmt03") = 0
            .Item("SalaryAmt04") = 0
            .Item("SalaryAmt05") = 0
            .Item("SalaryAmt06") = 0
            .Item("SalaryAmt07") = 0
            .Item("SalaryAmt08") = 0
            .Item("SalaryAmt09") = 0
            .Item("SalaryAmt10") = 0
            .Item("SalaryAmt11") = 0
            .Item("SalaryAmt12") = 0
            .Item("SalaryAmt") = 0
            .Item("SalaryAVG") = 0
            .Item("BonusAmt") = 0
        End With
        DetailData.Rows.Add(row)
        Return row
    End Function
    Public Sub Detail_Excel()

        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            ' Imported rows fully replace DetailData, and the table is then passed to JS_FixNull,
            ' as in Detail_Get.
            .SqlText = "HS_spBonusYearDetail_Imp"
            .SqlParaClear()
            .SqlParaAdd("@OutputName", JS_OutputName)
            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
    Public Sub Detail_Get()
        ' ListWrite runs first so that values just typed into bound controls are in the current
        ' row before its criteria are read.
        ListWrite()
        Dim row As DataRow

        row = ListPosition()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HS_spBonusYearDetail_Get"
            .SqlParaClear()

            ' The current row's department, year, rate and flag columns are sent, and the returned
            ' table fully replaces DetailData, discarding rows that have not been saved.
            .SqlParaAdd("@DepartID", row("DepartID"))

            .SqlParaAdd("@YearID", row("YearID"))
            .SqlParaAdd("@BonusRate", row("BonusRate"))
            .SqlParaAdd("@IsSalaryS", row("IsSalaryS"))
            .SqlParaAdd("@IsSalaryA", row("IsSalaryA"))
            .SqlParaAdd("@IsSalaryTN", row("IsSalaryTN"))
            .SqlParaAdd("@IsSalaryBSC", row("IsSalaryBSC"))
            .SqlParaAdd("@IsAllowance", row("IsAllowance"))
            .SqlParaAdd("@IsInsur", row("IsInsur"))
            .SqlParaAdd("@IsUFee", row("IsUFee"))

            DetailData = .ReturnDataTable()
        End With
        JS_FixNull(DetailData)
    End Sub
#End Region

End Class
