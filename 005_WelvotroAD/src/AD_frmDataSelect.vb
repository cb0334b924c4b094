''' <summary>
''' Shows records from AD_clsConfig in a read-only grid, lets the user delete one, and hands the
''' chosen CustomerID back to the caller. On load it builds the grid columns, loads the list into
''' the grid and action bar, and then binds two text boxes to the same list so they follow the
''' current row. The delete and select handlers read the key from txtCustomerID, not from the grid.
''' Choosing a row, by the print action or by double-clicking a data row, stores that key in
''' CustomerID and sets DialogResult to OK, which closes a modally shown form.
''' </summary>
Public Class AD_frmDataSelect
    Inherits Libs.JS_Form

    Private Property Config As New AD_clsConfig

    Public Property CustomerID As String

    Private Sub GridView()
        With dgvList
            .OptionsNavigation.EnterMoveNextColumn = True
            .OptionsNavigation.UseTabKey = True
            ' Turning off auto-population means only the three columns added at the end of this
            ' method appear, whatever fields the list has.
            .OptionsBehavior.AutoPopulateColumns = False
            .OptionsView.ColumnAutoWidth = False
            .OptionsBehavior.Editable = False
            .OptionsView.ShowFooter = False
            .OptionsView.ShowGroupPanel = False
            .OptionsView.ShowAutoFilterRow = True
            .HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        End With
        '=========================
        Dim col_CustomerID As New DevExpress.XtraGrid.Columns.GridColumn
        With col_CustomerID
            .Name = "CustomerID"
            .Caption = "Mã dữ liệu"
            .FieldName = "CustomerID"
            .Width = 100
            .UnboundType = DevExpress.Data.UnboundColumnType.String
            .ToolTip = .Caption
            .Visible = True
            .OptionsColumn.AllowEdit = False
            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        End With
        '=========================
        Dim col_DataName As New DevExpress.XtraGrid.Columns.GridColumn
        With col_DataName
            .Name = "DataName"
            .Caption = "Tên dữ liệu"
            .FieldName = "DataName"
            .Width = 150
            .UnboundType = DevExpress.Data.UnboundColumnType.String
            .ToolTip = .Caption
            .Visible = True
            .OptionsColumn.AllowEdit = False
            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        End With
        '=========================
        Dim col_LoginDate As New DevExpress.XtraGrid.Columns.GridColumn
        With col_LoginDate
            .Name = "CreatedDate"
            .Caption = "LoginDate"
            .FieldName = "CreatedDate"
            .Width = 150
            .UnboundType = DevExpress.Data.UnboundColumnType.DateTime
            .ToolTip = .Caption
            .Visible = True
            .OptionsColumn.AllowEdit = False
            .Fixed = DevExpress.XtraGrid.Columns.FixedStyle.None
            ' Sorts by CreatedDate, newest first, so the most recent record is listed at the top.
            .SortOrder = DevExpress.Data.ColumnSortOrder.Descending
        End With
        '=========================
        dgvList.Columns.Add(col_CustomerID)
        dgvList.Columns.Add(col_DataName)
        dgvList.Columns.Add(col_LoginDate)
    End Sub

    Private Sub ListBind()
        ' Both text boxes bind to the same list as the grid, so they show the grid's current row.
        txtCustomerID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Config.ListBind, "CustomerID", True))
        txtDataName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Config.ListBind, "DataName", True))
    End Sub

    Private Sub DataFind()
        Config.ListLoad()
        dgcList.DataSource = Config.ListBind
        JS_ActionBar1.DataSource = Config.ListBind
        iStatus = 1
        JS_ActionBar1.PrintEnable = True
        JS_ActionBar1.DelEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        GridView()
        DataFind()
        ' This runs once, after DataFind has loaded the list. DataFind runs again after each
        ' delete, and adding a second binding to the same Text property raises an error.
        ListBind()
        IsCenter = True
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' The delete key comes from the bound text box, which holds the current row's value. The
        ' list is reloaded only when ListDel returns True.
        Config.CustomerID = txtCustomerID.Text
        If Config.ListDel Then
            DataFind()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        CustomerID = txtCustomerID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvList_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles dgvList.RowCellClick
        ' A click count above one means a double click. Rows with negative handles, such as the
        ' auto filter row, are ignored.
        If e.Clicks > 1 AndAlso e.RowHandle >= 0 Then
            CustomerID = txtCustomerID.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
