' Handles the material lines of one order, identified by SOMRowID. SOMRowID and SessionID must be
' set before any method is called. ItemLoad reads the stored lines, and ItemCalc fetches lines
' computed by the server; both rebind ItemData. ItemSave sends every line under SessionID. ItemChk
' passes the same SessionID and key to a check procedure and shows any rows it returns. ListSave
' and ListDel act on the whole order by SOMRowID. Every call goes through the shared JS_SVR
' object, whose command and parameters are cleared first.
Imports Welvotro.Libs
Imports DevExpress.XtraEditors

Public Class WM_clsNormSO
    Public Property SessionID As String
    Public Property SOMRowID As String
    Public Property ItemData As DataTable
    Public Property ItemBind As BindingSource

    Public Sub New()
        ItemBind = New BindingSource
        ItemData = New DataTable
    End Sub

#Region " M Class "

    'Save
    Public Function ListSave() As Boolean

        ' Only the session and the order key are sent. The line values are not passed in this
        ' call.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormSO_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            .SqlParaAdd("@SOMRowID", SOMRowID)

            Return .ExecNonQuery
        End With
    End Function

    'Xoa
    Public Function ListDel() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormSO_Del"

            .SqlParaClear()
            .SqlParaAdd("@SOMRowID", SOMRowID)

            Return .ExecNonQuery
        End With
    End Function

#End Region
#Region " D class "
    'Load
    Public Sub ItemLoad()
        ' IsTemp is fixed at 0. The returned table replaces ItemData and becomes the binding's
        ' source.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormSO_Load"

            .SqlParaClear()
            .SqlParaAdd("@SOMRowID", SOMRowID)
            .SqlParaAdd("@IsTemp", 0)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
    End Sub
    'Calc
    Public Sub ItemCalc()
        ' Unlike ItemLoad, the computed result is passed through JS_FixNull after it is bound.
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormSO_Calc"

            .SqlParaClear()
            .SqlParaAdd("@SOMRowID", SOMRowID)
            ItemData = .ReturnDataTable
            ItemBind.DataSource = ItemData
        End With
        JS_FixNull(ItemData)
    End Sub
    Public Function ItemSave() As Boolean
        Dim i As Integer
        ' Unchanged rows are marked Added, so all rows that are not deleted reach TableSave with a
        ' pending change. Deleted rows are left as they are.
        For i = 0 To ItemData.Rows.Count - 1
            If ItemData.Rows(i).RowState = DataRowState.Deleted Then Continue For
            If ItemData.Rows(i).RowState = DataRowState.Unchanged Then ItemData.Rows(i).SetAdded()

            ItemData.Rows(i).EndEdit()
        Next
        'Lưu
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormTmp_Save"

            .SqlParaClear()
            .SqlParaAdd("@SessionID", SessionID)
            ' SIMRowID is an empty string for every row. SOMRowID, SODRowID and the other typed
            ' parameters are read from each row's own columns.
            .SqlParaAdd("@SIMRowID", "")
            .SqlParaAdd("@SOMRowID", SqlDbType.VarChar, 15, "SOMRowID")
            .SqlParaAdd("@SODRowID", SqlDbType.VarChar, 15, "SODRowID")
            .SqlParaAdd("@ItemID", SqlDbType.VarChar, 25, "ItemID")
            .SqlParaAdd("@ColorID", SqlDbType.VarChar, 20, "ColorID")
            .SqlParaAdd("@SizeID", SqlDbType.VarChar, 20, "SizeID")
            .SqlParaAdd("@AbcID", SqlDbType.VarChar, 20, "AbcID")
            .SqlParaAdd("@QtyUM1", SqlDbType.Decimal, 18, "QtyUM1")
            .SqlParaAdd("@QtyUM2", SqlDbType.Decimal, 18, "QtyUM2")
            .SqlParaAdd("@CostUM1", SqlDbType.Decimal, 18, "CostUM1")
            .SqlParaAdd("@CostUM2", SqlDbType.Decimal, 18, "CostUM2")
            .SqlParaAdd("@CostAmt", SqlDbType.Decimal, 18, "CostAmt")
            .SqlParaAdd("@Remark1", SqlDbType.NVarChar, 250, "Remark1")
            .SqlParaAdd("@Remark2", SqlDbType.NVarChar, 250, "Remark2")
            ' iRow is sent as NVarChar(250) from the row's iRow column.
            .SqlParaAdd("@iRow", SqlDbType.NVarChar, 250, "iRow")
            Return .TableSave(ItemData)
        End With
    End Function
    Public Function ItemChk() As Boolean
        Dim Tb As New DataTable
        'Check
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "WM_spNormTmp_Chk"

            .SqlParaClear()
            .SqlParaAdd("@MRowID", SOMRowID)
            .SqlParaAdd("@TransID", "SO")
            .SqlParaAdd("@SessionID", SessionID)
            Tb = .ReturnDataTable
        End With

        ' Any returned row counts as a failed check. The rows are shown in the "WOIC" grid with a
        ' message asking the user to enter materials for products that have none, and False is
        ' returned. An empty result returns True.
        If Tb.Rows.Count > 0 Then
            Dim _Frm As New Welvotro.AP.AP_frmShowData With {.GridID = "WOIC",
                .Msg = "Một số sản phẩm không có nguyên liệu sử dụng. Anh/Chị vui lòng nhập đầy đủ.",
                .Data = Tb}
            _Frm.ShowDialog()
            _Frm.Dispose()
            Return False
        Else
            Return True
        End If
    End Function

#End Region
End Class
