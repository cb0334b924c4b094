' Manages one employee's list of rows, each with a start and end date, an object picked from
' vendor objects, an insurance fee and two remarks. A grid, the action bar and the bound editors
' all share List.ListBind, so moving in one moves all of them. On load the grid layout is set up
' first, then the data is loaded, then the editors are bound, and finally the stored Position is
' restored. The action bar handlers set iStatus to 0 when there are no rows, 1 after load or save,
' 2 while adding or copying and 3 while editing. Save runs only after BefSave passes.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraPivotGrid

Imports Welvotro.Libs
Imports Welvotro.CL
Imports System.Data
Imports System.Linq
Imports VB = Microsoft.VisualBasic

Public Class HR_frmEmpAcciInsur

#Region "-   Declare  -"
    ''' <summary>
    ''' Holds the data table and binding source used by every control here; its EmpID and EmpName
    ''' fill the header boxes on load.
    ''' </summary>
    Public Property List As New HR_clsEmpAcciInsur
    ''' <summary>
    ''' Applied to List.ListBind only at the end of Me_Load, after the bindings exist.
    ''' </summary>
    Public Property Position As Integer = -1
#End Region

#Region "-   Public Functions  -"

#End Region

#Region "-   Private Functions  -"
    Private Sub IniGrid()
        With New JS_GridLayout
            .GridID = "HREA"
            .GridView = dgvList
            .Layout()
        End With
        With New CL_slkObjectList
            .Search = slkObjectID
            ' Only rows of JS_dtObject whose IsVendor is True are offered in the lookup.
            .DataSet(JS_Linq2Table((From row In JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row), JS_dtObject))
        End With
    End Sub

    ''' <summary>
    ''' Must run before DataBind, because the bindings refer to List.ListBind.
    ''' </summary>
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        cldDate1.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date1", True))
        cldDate2.DataBindings.Add(New Binding("DateTime", List.ListBind, "Date2", True))
        slkObjectID.DataBindings.Add(New Binding("Text", List.ListBind, "ObjectID", True))
        nudInsurFee.DataBindings.Add(New Binding("Value", List.ListBind, "InsurFee", True))
        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub

    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        List.ListWrite()
        ' List gets the current mode before ListExists is checked below.
        List.iSave = iStatus
        '
        If JS_ErrorValidate(slkObjectID, "") Or JS_ErrorValidate(nudInsurFee, "") Then Return False
        ' Counts whole days from Date1 to Date2, so Date2 must be at least one day later; equal
        ' dates give 0 and fail.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) <= 0 Then
            JS_ErrorPro.SetError(cldDate1, "Từ ngày < Đến ngày.")
            JS_ErrorPro.SetError(cldDate2, "Từ ngày < Đến ngày.")
            Return False
        End If
        If List.ListExists() Then
            JS_ErrorPro.SetError(slkObjectID, "Khoản bảo hiểm này đã nhập.")
            Return False
        End If
        Return True
    End Function

#End Region

#Region "-   Control Events  -"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()
        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()
        '
        List.ListBind.Position = Position
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows exist and 0 when the list is empty.
        iStatus = VB.IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub slkObjectID_TextChanged(sender As Object, e As EventArgs) Handles slkObjectID.TextChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1")
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        slkObjectID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Commits the removal so that a later RejectChanges cannot bring the row back.
            List.ListData.AcceptChanges()
            iStatus = VB.IIf(List.ListCount > 0, 1, 0)
            ' Deleting the last row moves to the new last row; with 3 rows, deleting index 2
            ' leaves Count 2, and 2 >= 2 calls MoveLast, which lands on index 1.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        slkObjectID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            .ListBind.EndEdit()
            If .ListSave() Then
                iStatus = 1
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' With fewer than 2 rows, the only row is the new one, so the list becomes empty
                ' and the status becomes 0.
                If List.ListCount < 2 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Reverts every change in the table that has not been committed, not only the
                ' current row.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid stays disabled while CanClose is False, so the user cannot move rows during an
        ' add or edit.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                ' The copied row is appended at the end, so the position moves to the last index
                ' and the copy then becomes the row being added.
                JS_CopyRow(List.ListData, List.ListBind.Position)
                List.ListBind.Position = List.ListData.Rows.Count - 1
                slkObjectID.Focus()
                List.ListWrite()
        End Select
    End Sub
#End Region

End Class
