' Edits one employee's education records by loading them through List, binding List.ListBind to
' the grid, the action bar and five text boxes, and driving add, copy, edit, delete, undo and save
' from action-bar events. iStatus is the shared state that every handler sets; the status-changed
' handler enables the grid only while CanClose is true. Me_Load must lay out the grid, load the
' data and bind the fields before it restores Position.
Option Compare Text

Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class HR_frmEmpEdu
    Inherits Libs.JS_Form
    Public Property List As HR_clsEmpEdu = New HR_clsEmpEdu
    ''' <summary>
    ''' Row to select once loading finishes; the default of -1 is assigned to ListBind.Position as
    ''' it stands.
    ''' </summary>
    Public Property Position As Integer = -1
#Region "Load dữ liệu"
    Private Sub IniGrid()
        With New Libs.JS_GridLayout
            .GridID = "HREE"
            .GridView = dgvList
            .Layout()
        End With
    End Sub
    ''' <summary>
    ''' The grid and the action bar share one ListBind, so moving in either one also moves the
    ''' current row shown in the text boxes.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Must run after DataLoad, because each binding reads List.ListBind.
    ''' </summary>
    Private Sub DataBind()
        txtSchool.DataBindings.Add(New Binding("Text", List.ListBind, "School", True))
        txtDuration.DataBindings.Add(New Binding("Text", List.ListBind, "Duration", True))
        txtSkill.DataBindings.Add(New Binding("Text", List.ListBind, "Skill", True))
        txtGrade.DataBindings.Add(New Binding("Text", List.ListBind, "Grade", True))
        txtDegree.DataBindings.Add(New Binding("Text", List.ListBind, "Degree", True))
    End Sub
#End Region
#Region "Các sự kiện"
    ''' <summary>
    ''' The row is written and the save status handed to List before validation runs. Or, unlike
    ''' OrElse, calls every validation, so each text box is checked even after one fails.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If Libs.JS_Funs.JS_ErrorValidate(txtSchool, "") Or
           Libs.JS_Funs.JS_ErrorValidate(txtDuration, "") Or
           Libs.JS_Funs.JS_ErrorValidate(txtSkill, "") Or
           Libs.JS_Funs.JS_ErrorValidate(txtGrade, "") Or
           Libs.JS_Funs.JS_ErrorValidate(txtDegree, "") Then
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()
        List.ListBind.Position = Position
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' A reload with rows gives Current and an empty list gives None.
        iStatus = IIf(List.ListCount > 0, Libs.InStatus.Current, Libs.InStatus.None)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = Libs.InStatus.Add
        txtSchool.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' The row is removed at the old position and the cursor stays there if possible. For
            ' example, with 3 rows and index 2 deleted, 2 is not less than 2, so it moves to the
            ' last row, index 1.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, Libs.InStatus.Current, Libs.InStatus.None)
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = Libs.InStatus.Edit
        txtSchool.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            If .ListSave() Then
                iStatus = Libs.InStatus.Current
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Undoing an Add removes the new row. Undoing an Edit rejects pending changes. Either way
        ' the cursor returns to the row selected before.
        Select Case iStatus
            Case Libs.InStatus.Add
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = Libs.InStatus.None
                Else
                    iStatus = Libs.InStatus.Current
                End If
            Case Libs.InStatus.Edit
                iStatus = Libs.InStatus.Current
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid is locked whenever the form reports it cannot close.
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        ' The "Copy" tag comes from the menu item added in Me_Load, and Option Compare Text makes
        ' this match ignore case. Add status is set before ListCopy so that Undo removes the copy.
        Select Case Sender.Tag
            Case "Copy"
                iStatus = Libs.InStatus.Add
                List.ListCopy()
                txtSchool.Focus()
        End Select
    End Sub
#End Region

End Class
