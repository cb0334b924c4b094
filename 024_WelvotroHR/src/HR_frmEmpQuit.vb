' Edits an employee's quit records: on load it lays out the grid, fills the quit-reason combo,
' loads the list and binds both the grid and the detail controls to the same ListBind, so picking
' a grid row changes the record shown in the editors. The action bar's add, copy, edit, delete,
' save and undo handlers set iStatus (2 while adding, 3 while editing, 1 when rows exist, 0 when
' none). The grid stays enabled only while CanClose is true. Option Compare Text makes string
' comparisons, such as the menu-tag Select Case, case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Base
Imports Welvotro.CL
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs

Public Class HR_frmEmpQuit
    Inherits JS_Form

    Public Property List As HR_clsEmpQuit = New HR_clsEmpQuit
    Public Property Position As Integer = -1
    Public Property IsQuited As Boolean

    Private Sub IniForm()
        Dim objGridLayout As New JS_GridLayout With {.GridID = "HREQ", _
                                                     .GridView = dgvList}
        objGridLayout.Layout()
        Dim objQuit As New CL_cmbQuit With {.Combo = cmbQuitID, _
                                            .Where = " WHERE (IsLocked=0)"}
        objQuit.DataLoad()

        ' Hides Add for this form, but the Copy menu item added in Me_Load still sets adding mode.
        If IsQuited Then
            JS_ActionBar1.AddVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Must run before DataBind, because the bindings there attach to ListBind and need the loaded
    ''' data behind it.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        txtDecisionNo.DataBindings.Add(New Binding("Text", List.ListBind, "DecisionNo", True))
        cldDecisionDate.DataBindings.Add(New Binding("DateTime", List.ListBind, "DecisionDate", True))

        cmbQuitID.DataBindings.Add(New Binding("Text", List.ListBind, "QuitID", True))
        nudiPause.DataBindings.Add(New Binding("Value", List.ListBind, "iPause", True))
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))

        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        ' Copies the editor values into List first, so the combo check and ListExists test the
        ' values being saved, with iSave carrying the current mode.
        List.ListWrite()
        List.iSave = iStatus
        If JS_ErrorValidate(cmbQuitID, "") Then
            Return False
        End If

        ' A match is reported on the quit date control and blocks the save.
        If List.ListExists() Then
            JS_ErrorPro.SetError(cldDate1, "Ngày nghỉ việc bị trùng.")
            Return False
        End If

        Return True
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniForm()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.ResizeWidth()

        ' Set after binding so the editors show the requested row, and the default of -1 leaves
        ' the position to ListBind.
        List.ListBind.Position = Position

        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Recomputed whenever the grid's source is replaced, so the mode reflects whether any
        ' records were loaded.
        iStatus = IIf(List.ListCount() > 0, 1, 0)
    End Sub

    Private Sub cmbQuitID_TextChanged(sender As Object, e As EventArgs) Handles cmbQuitID.TextChanged
        txtQuitName.Text = cmbQuitID.GetColumnValue("QuitName1")
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        cmbQuitID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() = False Then
            Return
        End If
        ' PositionOld is the row selected before the click, and the change is accepted so it is
        ' not later rejected by Undo.
        List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
        List.ListData.AcceptChanges()
        iStatus = IIf(List.ListCount() > 0, 1, 0)
        ' Keeps the selection near the deleted row: with 3 rows, deleting index 2 leaves 2 rows,
        ' so 2 >= 2 and it moves to the last row; deleting index 0 selects the new index 0.
        If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
            List.ListBind.MoveLast()
        Else
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        cmbQuitID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then
            Return
        End If

        With List
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' A count below 2 means the unsaved new row was the only row, so removing it
                ' leaves the list empty and the mode becomes 0.
                If List.ListCount() < 2 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Rejects every pending change in the table, restoring the edited row's stored
                ' values.
                List.ListData.RejectChanges()
        End Select
        ' Returns the selection to the row that was current before adding or editing began.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As System.Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' Tag is read late-bound from the clicked item, and only the Copy item set up in Me_Load
        ' is handled.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                cmbQuitID.Focus()

        End Select
    End Sub
End Class
