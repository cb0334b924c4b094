' Collects a store and quantity options, runs the stored procedure IM_spInsideItem_CLR with them,
' and keeps the returned table in Data. Date2 and iData are not set here, so the caller must set
' them before printing. The caller can read Data once the dialog closes with OK.
Imports System.Data.SqlClient
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class IM_frmInsideCLR

    Public Property BranchID As String
    Public Property Date2 As Date
    Public Property iData As Byte
    Public Property Data As DataTable
    '-------------------------------------------------------------------------------------------------
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '1. Load kho
        Dim cmbStoreList As New CL.CL_cmbStoreList
        With cmbStoreList
            .IsAllow = True
            .Combo = cmbStoreID
            ' Only stores whose iStore is not 2, 3 or 4 are listed, and the filtered rows are
            ' rebuilt as a table with JS_dtStore's columns.
            .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtStore Where {2, 3, 4}.Contains(row.Field(Of Byte)("iStore")) = False Select row), JS_Common.JS_dtStore))
        End With

        '3. Load default
        nudQtyVal1.Value = -1
        ' The default quantity range is -1 to 1, sent as @QtyVal1 and @QtyVal2.
        nudQtyVal2.Value = 1
    End Sub
    '********************************************************************************************************************************************************
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        ' When validation fails, nothing is loaded and the dialog stays open.
        If BefRun() = False Then Exit Sub
        '1. Load data ve temp
        CLR_Load()
        ' OK is set only after Data has been filled.
        Me.DialogResult = DialogResult.OK
        Exit Sub

    End Sub
    '*******************************************************************************************************************************************************************
    Private Sub CLR_Load()
        ' JS_SVR is a shared object, so the parameter list is cleared before this call's
        ' parameters are added.
        Dim SvrCLR As JS_SqlSvr = JS_Common.JS_SVR
        SvrCLR.SqlCmdType = CommandType.StoredProcedure
        SvrCLR.SqlText = "IM_spInsideItem_CLR"
        SvrCLR.SqlParaClear()
        ' The store is sent as the combo's displayed text.
        SvrCLR.SqlParaAdd("@StoreID", cmbStoreID.Text)
        SvrCLR.SqlParaAdd("@Date2", Date2)
        SvrCLR.SqlParaAdd("@iData", iData)
        SvrCLR.SqlParaAdd("@iQtyUM", optQtyUM.EditValue)
        SvrCLR.SqlParaAdd("@QtyVal1", nudQtyVal1.Value)
        SvrCLR.SqlParaAdd("@QtyVal2", nudQtyVal2.Value)
        SvrCLR.SqlParaAdd("@OutputName", JS_Common.JS_OutputName)
        Data = SvrCLR.ReturnDataTable

    End Sub
    '******************************************************************************************************************************************************************
    Private Function BefRun() As Boolean

        '1. Check null
        If JS_Funs.JS_ErrorValidate(cmbStoreID, "") Then Return False

        '2. All is ok
        Return True

    End Function
    '*****************************************************************************************************************************$******************************
End Class
