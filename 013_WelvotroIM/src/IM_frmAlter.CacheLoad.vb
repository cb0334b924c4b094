' Fills the form's lookup editors from shared cached tables and adds a balance-lookup button to
' the export grid's IdentityID editor. Cache_Load runs the loaders in turn; Object_Load and
' Local_Load bind copies of the shared tables and, before the form is shown, hook themselves to
' the editors' AftRefresh events so that a refresh binds the data again.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports Welvotro.Libs

Partial Public Class IM_frmAlter
    Inherits Libs.JS_Form

    '----------------------------------------------------- CACHE
    Private Sub Cache_Load()
        Object_Load()               ' Load : Đối tượng - bộ phận
        Local_Load()                ' Load : Kho hàng
        Item_Load()                 ' Load : Vật tư hàng hóa
        Color_Load()                ' Load : màu sắc
        Size_Load()                 ' Load : size
        Abc_Load()                  ' Load : mã thống kê
        '--------------------------- Identity
        Dim Idt As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit = TryCast(dgvExp.Columns("IdentityID").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        ' The button goes on the IdentityID column's repository editor, so it shows in that cell
        ' on every row of dgvExp.
        Dim Btn As New DevExpress.XtraEditors.Controls.EditorButton
        With Btn
            .Tag = "BA"
            .Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
            .ImageOptions.Image = My.Resources.apply_16x16
            .ToolTip = "Lấy số dư mã định danh"
        End With
        Idt.Buttons.Add(Btn)
        AddHandler Btn.Click, AddressOf IdentityID_Click

    End Sub
    ''' <summary>
    ''' Reads ItemID and IdentityID from the focused export row and sends them to the stored
    ''' procedure; only the first returned row is used to overwrite account, store, location and the
    ''' three quantities, and with no rows the grid row is left as it was.
    ''' </summary>
    Private Sub IdentityID_Click(sender As Object, e As EventArgs)
        Dim Drv As DataRow = dgvExp.GetDataRow(dgvExp.FocusedRowHandle)
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Get"
            ' JS_SVR is reused across calls, so parameters from an earlier query are cleared
            ' first.
            .SqlParaClear()
            .SqlParaAdd("@ItemID", Drv("ItemID"))
            .SqlParaAdd("@IdentityID", Drv("IdentityID"))
            Dim Dt As DataTable = .ReturnDataTable
            If Dt.Rows.Count > 0 Then
                With Drv
                    .Item("IvmAcctID") = Dt.Rows(0)("IvmAcctID")
                    .Item("StoreID") = Dt.Rows(0)("StoreID")
                    .Item("LocalID") = Dt.Rows(0)("LocalID")
                    .Item("QtyUM1") = Dt.Rows(0)("QtyUM1")
                    .Item("QtyUM2") = Dt.Rows(0)("QtyUM2")
                    .Item("QtyUM3") = Dt.Rows(0)("QtyUM3")
                End With
            End If
        End With
    End Sub

    Private Sub Object_Load()
        With New CL.CL_slkObjectList
            .Search = slkObjectID
            ' Binding a copy keeps filtering in this editor from touching the shared JS_dtObject
            ' table.
            .DataSet(JS_Common.JS_dtObject.Copy)
        End With
        ' Only rows whose IsDepartment is True stay selectable.
        Dim Filter As DevExpress.Data.Filtering.CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("IsDepartment = ?", True)
        slkObjectID.Filter = Filter
        ' Once the form is shown, a refresh-driven rerun returns here without adding a second
        ' handler.
        If Me.IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_Load
    End Sub

    Private Sub Local_Load()
        Dim SearchExp As Libs.JS_SearchX = TryCast(dgvExp.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
        ' The export and import grids each get their own editor bound to their own copy of
        ' JS_dtLocal.
        Dim SearchImp As Libs.JS_SearchX = TryCast(dgvImp.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkLocalList
            .SearchX = SearchExp
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With
        With New CL.CL_slkLocalList
            .SearchX = SearchImp
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With

        If Me.IsShowed Then Exit Sub
        AddHandler SearchExp.AftRefresh, AddressOf Local_Load
        AddHandler SearchImp.AftRefresh, AddressOf Local_Load
    End Sub


End Class
