' Shows the current user's unhidden notes in a grouped grid and lets the user mark a note done or
' open the note editor. DataLoad fetches the notes and rebinds the grid. Both the hide action and
' closing the editor call DataLoad again, so the grid shows the change. The ADNT layout is applied
' on load, and each cell is coloured from its row. The right-click menu adds two items that share
' one click handler, which tells them apart by Tag.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.Libs

Public Class AD_ucNoted
#Region " MY Variables "
    Private Property Data As New DataTable
    Private Property iColor As New AP.AP_iColor
#End Region

#Region " Public "
    Public Sub DataLoad()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spNoted_Load"
            .SqlParaClear()
            .SqlParaAdd("@CreatorID", JS_LoginID)
            .SqlParaAdd("@IsHide", 0)

            Data = .ReturnDataTable
        End With

        dgcList.DataSource = Me.Data
        ' Groups are expanded after every rebind so that each note is visible.
        dgvList.ExpandAllGroups()
    End Sub
#End Region

#Region " Private "

    Private Sub GridView()
        Dim gl As New JS_GridLayout
        With gl
            .GridID = "ADNT"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both checks stop the layout from being applied while the control is hosted in a
        ' designer.
        If Me.DesignMode Then Return

        If JS_DesignMode Then Return

        GridView()
    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ShowForm()
    End Sub

    Private Sub dgvList_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        ' The one iColor helper is set up again on every cell event: the Remark1 column is painted
        ' from the row's iColor value.
        With iColor
            .GridView = dgvList
            .Cell = e

            .ColorCol = "Remark1"
            .ValueCol = "iColor"

            .DrawColor()
        End With
    End Sub


    Private Sub dgvList_PopupMenuShowingAdd(e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles dgvList.PopupMenuShowingAdd
        Dim mnitemDone As New JS_DXMenuItem
        Dim mnitemEdit As New JS_DXMenuItem
        With mnitemDone
            .Visible = True
            .Caption = "Đánh dấu đã thực hiện"
            .Image = My.Resources.Notes2
            ' Both items keep the right-clicked row handle. MenuItemClick ignores any negative
            ' handle.
            .RowIndex = e.HitInfo.RowHandle
            .Tag = "Hided"
        End With
        With mnitemEdit
            .Visible = True
            .Caption = "Thêm/Sửa/Xóa ghi nhớ"
            .Image = My.Resources.Notes2
            .RowIndex = e.HitInfo.RowHandle
            .Tag = "Add"
        End With

        AddHandler mnitemDone.Click, AddressOf MenuItemClick
        AddHandler mnitemEdit.Click, AddressOf MenuItemClick

        With e.Menu
            .Items.Add(mnitemDone)
            .Items.Add(mnitemEdit)
        End With
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
        If sender.RowIndex < 0 Then Return

        ' Tag chooses the action. Sender is late-bound, so RowIndex and Tag are read from the menu
        ' item at run time.
        Select Case sender.Tag
            Case "Hided"
                Dim row As DataRow = dgvList.GetDataRow(sender.RowIndex)
                With JS_SVR
                    .SqlCmdType = CommandType.StoredProcedure
                    .SqlText = "AP_spNoted_Hide"
                    .SqlParaClear()
                    .SqlParaAdd("@iRowID", row("iRowID"))

                    ' The grid is reloaded only when the hide call reports success.
                    If .ExecNonTrans() Then DataLoad()
                End With

            Case "Add"
                ShowForm()
        End Select

    End Sub

    Private Sub ShowForm()
        Dim ma As New JS_MenuAllow
        With ma
            .MenuID = "ADNT"
            .UserID = JS_LoginID
            .BranchID = JS_BranchID
            .AllowGet()
            ' After AllowGet loads the user's rights for ADNT, add, edit and delete are forced on,
            ' whatever values were loaded.
            .IsAdd = True
            .IsEdit = True
            .IsDel = True
        End With

        Dim gl As New AD_frmNoted
        With gl
            .MenuAllow = ma
            .ShowDialog()
        End With

        ' Reloads after the dialog closes, so any notes added, edited or deleted appear.
        DataLoad()
    End Sub
#End Region


End Class
