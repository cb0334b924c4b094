' Lets the user choose a store and, on print, runs the IM_spInsideItem_IST stored procedure with
' that store, the caller-set Date2 and iData, and the form's adjustment options, keeping the
' returned table in Data. Date2 and iData must be set before printing, and Data holds the result
' once the form closes with OK.
Imports Welvotro.CL
Imports Welvotro.Libs

Public Class IM_frmInsideIST
    Public Property BranchID As String
    ''' <summary>Ngày lập</summary>
    Public Property Date2 As Date
    ''' <summary>Dạng tồn (0: Khác 0 và âm; 1: Khác 0; 2: Dương)</summary>
    Public Property iData As Byte
    ''' <summary>Kết quả</summary>
    Public Property Data As DataTable

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Kho điều chỉnh
        With New CL_cmbStoreList
            .IsAllow = True 'Kho hàng nhận
            .Combo = cmbStoreID
            ' Stores whose iStore is 2, 3 or 4 are left out of the combo.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_dtStore
            Where Not (row.Field(Of Byte)("iStore") = 2 Or row.Field(Of Byte)("iStore") = 3 Or row.Field(Of Byte)("iStore") = 4)
            Select row), JS_dtStore))
        End With
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        ' If validation fails, the procedure is not run, Data keeps its old value and the form
        ' stays open.
        If Not BefRun() Then Exit Sub
        IST_Load()
        ' Set only after Data is filled, so a caller that sees OK can read the result.
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Điều chỉnh kiểm kê</summary>
    Private Sub IST_Load()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "IM_spInsideItem_IST"
            .SqlParaClear()
            ' The combo's displayed text is what is sent as the store ID.
            .SqlParaAdd("@StoreID", cmbStoreID.Text)
            .SqlParaAdd("@Date2", Date2)
            .SqlParaAdd("@iData", iData)
            ' The option group's value must convert to a byte.
            .SqlParaAdd("@iAdj", CByte(optAdj.EditValue))
            .SqlParaAdd("@IsNoneAmt", chkIsNoneAmt.Checked)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Data = .ReturnDataTable
        End With
    End Sub

    Private Function BefRun() As Boolean
        ' A True result from JS_ErrorValidate on the store combo stops the run.
        If JS_ErrorValidate(cmbStoreID, "") Then Return False
        Return True
    End Function
End Class
