' Maintains the uniform issue records of one employee, with a grid list and detail controls that
' all work through one HR_clsEmpUniform instance and its ListBind binding source. On load the grid
' layout and the item, colour and size lookups are set up first, then rows are loaded, controls
' are bound, and the requested row is selected. Action bar handlers set iStatus to 0 or 1 from the
' row count, to 2 on add or copy and to 3 on edit. Save and Undo read that value. Save runs the
' BefSave checks before ListSave.
Option Compare Text
Public Class HR_frmEmpUniform
    Public Property List As New HR_clsEmpUniform
    ''' <summary>
    ''' Row index applied to ListBind at the end of Me_Load. Its default is -1.
    ''' </summary>
    Public Property Position As Int32 = -1
    Private Sub IniGrid()
        'Grid
        With New Libs.JS_GridLayout
            .GridID = "HREU"
            .GridView = dgvList
            .Layout()
        End With
        'Load Item
        With New CL.CL_slkItemList
            .Search = slkItemID
            ' Only item rows whose iItem byte is 4 or 5 go to the item lookup. JS_dtItem is passed
            ' with the filtered rows.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtItem
                                                 Where {4, 5}.Contains(row.Field(Of Byte)("iItem"))
                                                 Select row), Libs.JS_Common.JS_dtItem))
        End With
        'Load Màu
        With New CL.CL_slkItemColor
            .Search = slkColorID
            ' The lookup gets a DataTable.Copy, so it works on its own table instead of the shared
            ' JS_dtColor.
            .DataSet(Libs.JS_Common.JS_dtColor.Copy)
        End With
        'Load Size
        With New CL.CL_slkItemSize
            .Search = slkSizeID
            .DataSet(Libs.JS_Common.JS_dtSize.Copy)
        End With
    End Sub
    Private Sub DataLoad()
        List.ListLoad()
        ' The grid and the action bar share the same BindingSource, so moving in either one
        ' changes the row the detail controls show.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub DataBind()
        'Master
        txtDocumentID.DataBindings.Add("Text", List.ListBind, "DocumentID", True)
        cldDocumentDate.DataBindings.Add("DateTime", List.ListBind, "DocumentDate", True)
        cldDate1.DataBindings.Add("DateTime", List.ListBind, "Date1", True)
        cldDate2.DataBindings.Add("DateTime", List.ListBind, "Date2", True)
        'Detail
        slkItemID.DataBindings.Add("Text", List.ListBind, "ItemID", True)
        slkColorID.DataBindings.Add("Text", List.ListBind, "ColorID", True)
        slkSizeID.DataBindings.Add("Text", List.ListBind, "SizeID", True)
        nudQtyUM1.DataBindings.Add("Value", List.ListBind, "QtyUM1", True)
        nudCostAmt.DataBindings.Add("Value", List.ListBind, "CostAmt", True)
        txtRemark1.DataBindings.Add("Text", List.ListBind, "Remark1", True)
        txtRemark2.DataBindings.Add("Text", List.ListBind, "Remark2", True)
    End Sub
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        ' ListWrite and the iSave assignment run before any check, so they still happen when a
        ' check below fails.
        List.ListWrite()
        List.iSave = iStatus
        ' Or, not OrElse, makes both validators run, so both controls can get an error mark in one
        ' pass.
        If Libs.JS_Funs.JS_ErrorValidate(slkItemID) Or
            Libs.JS_Funs.JS_ErrorValidate(nudQtyUM1) Then Return False
        ' A negative day difference means Date2 is before Date1. For example, Date1 on the 10th
        ' and Date2 on the 8th gives -2, and both fields are flagged. Equal dates give 0 and pass.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate1, "Từ ngày <= Đến ngày.")
            Libs.JS_Common.JS_ErrorPro.SetError(cldDate2, "Từ ngày <= Đến ngày.")
            Return False
        End If
        If List.ListExists Then
            Libs.JS_Common.JS_ErrorPro.SetError(slkItemID, "Mặt hàng này, ngày này đã cấp.")
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()
        'Master
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        'Menu
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy",
                                  "Sao chép (Ctrl+N)",
                                  "Copy",
                                  My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()
        'Position
        List.ListBind.Position = Position
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' After every data source change, the mode is taken again from the row count.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub
    Private Sub slkItemID_TextChanged(sender As Object, e As EventArgs) Handles slkItemID.TextChanged
        txtItemName.Text = slkItemID.GetColumnValue("ItemName1")
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        slkItemID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            ' The row at PositionOld is removed, and AcceptChanges drops it from the table's
            ' pending changes. If the removed row was the last one, the selection moves to the new
            ' last row. For example, deleting index 2 of 3 leaves Count 2, so MoveLast selects
            ' index 1. Otherwise the same index stays selected, and it now holds the next row.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        slkItemID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            ' The mode goes back to 1 only when ListSave succeeds. On failure the form stays in
            ' add or edit mode.
            If .ListSave Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The added row is still counted here, so a count of 2 or more means rows remain
                ' after it is removed.
                If List.ListCount >= 2 Then
                    iStatus = 1
                Else
                    iStatus = 0
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' RejectChanges works on the whole table and reverts every change not yet
                ' accepted, not only the current row.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is enabled only while CanClose is true.
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' A copy uses add mode 2, so Save and Undo treat it as a new row.
                iStatus = 2
                List.ListCopy()
                slkItemID.Focus()
        End Select
    End Sub
End Class
