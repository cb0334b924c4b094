' Fills the form's lookup editors from copies of cached tables and adds a balance button to the
' item grid's IdentityID editor. Cache_Load runs each loader, then wires that button to
' IdentityID_Click, which copies a stored procedure's first result row into the focused grid row.
' The object and location loaders hook themselves to their editors' AftRefresh event, so a refresh
' reloads the data through the same method.
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.FR
Imports Welvotro.Libs

Partial Public Class IM_frmMoveIX
    Inherits Libs.JS_Form

#Region "INITIALIZATION"

    Private Sub Cache_Load()
        Object_DataLoad()
        Local_DataLoad()
        Item_DataLoad()
        Color_DataLoad()
        Size_DataLoad()
        Abc_DataLoad()

        ' The button is added to the column's repository item, so every grid cell in IdentityID
        ' shows it.
        Dim rib As RepositoryItemButtonEdit = TryCast(dgvItem.Columns("IdentityID").ColumnEdit, RepositoryItemButtonEdit)
        Dim btn As New EditorButton
        With btn
            .Tag = "BA"
            .Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph
            .ImageOptions.Image = My.Resources.apply_16x16
            .ToolTip = "Lấy số dư mã định danh"
        End With
        rib.Buttons.Add(btn)
        AddHandler btn.Click, AddressOf IdentityID_Click

    End Sub

    Private Sub IdentityID_Click(sender As Object, e As EventArgs)
        ' The lookup takes the focused row's ItemID and IdentityID; the result's StoreID and
        ' LocalID go into StoreID1 and LocalID1.
        Dim row As DataRow = dgvItem.GetDataRow(dgvItem.FocusedRowHandle)
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "SS_spIdentityBal_Get"
            .SqlParaClear()
            .SqlParaAdd("@ItemID", row("ItemID"))
            .SqlParaAdd("@IdentityID", row("IdentityID"))
            Dim dt As DataTable = .ReturnDataTable
            ' With no result rows, the grid row is left unchanged.
            If dt.Rows.Count > 0 Then
                With row
                    .Item("IvmAcctID") = dt.Rows(0)("IvmAcctID")
                    .Item("StoreID1") = dt.Rows(0)("StoreID")
                    .Item("LocalID1") = dt.Rows(0)("LocalID")
                    .Item("QtyUM1") = dt.Rows(0)("QtyUM1")
                    .Item("QtyUM2") = dt.Rows(0)("QtyUM2")
                    .Item("QtyUM3") = dt.Rows(0)("QtyUM3")
                End With
            End If
        End With

    End Sub

    Private Sub Object_DataLoad()
        Dim lstObject As New CL_slkObjectList
        Dim lstObject2 As New CL_slkObjectList
        Dim CO As CriteriaOperator

        With lstObject
            .Search = slkObjectID
            ' Each editor gets its own copy of the cached table rather than sharing one.
            .DataSet(JS_dtObject.Copy)
        End With

        With lstObject2
            .Search = slkObjectID2
            .DataSet(JS_dtObject.Copy)
        End With

        ' Both editors show only rows whose IsDepartment is True.
        CO = CriteriaOperator.Parse("IsDepartment = ?", True)
        slkObjectID.Filter = CO
        slkObjectID2.Filter = CO
        ' Handlers are added only while IsShowed is False, so a reload after that rebinds data
        ' without adding another handler.
        If IsShowed Then Exit Sub

        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkObjectID2.AftRefresh, AddressOf Object_DataLoad

    End Sub

    Private Sub Local_DataLoad()
        Dim lstLocal As New CL_slkLocalList
        Dim slx As JS_SearchX = TryCast(dgvItem.Columns("LocalID1").ColumnEdit, JS_SearchX)

        With lstLocal
            .SearchX = slx
            .DataSet(JS_dtLocal.Copy)
        End With

        If IsShowed Then Exit Sub

        AddHandler slx.AftRefresh, AddressOf Local_DataLoad
    End Sub

#End Region
End Class
