' Code-behind for a form that keeps one employee's accident history: it loads the records through
' HR_clsEmpAcciHist, binds the grid, action bar and edit controls to the same ListBind, and drives
' add, copy, edit, undo, delete and save from action-bar events. The shared iStatus value tracks
' the mode: 0 with no rows, 1 browsing, 2 adding or copying, 3 editing. BefSave must pass before
' ListSave runs. Option Compare Text makes string comparisons, such as the "Copy" tag match,
' ignore case.
Option Compare Text
Imports Welvotro.CL
Public Class HR_frmEmpAcciHist : Inherits Libs.JS_Form
    Public Property List As HR_clsEmpAcciHist = New HR_clsEmpAcciHist
    Public Property Position As Integer = -1
    ''' <summary>
    ''' Lays out the grid under the "HREW" layout ID and fills the object lookup only with rows of
    ''' JS_dtObject whose IsVendor flag is true.
    ''' </summary>
    Private Sub IniGrid()
        Dim dmtGrid As Libs.JS_GridLayout = New Libs.JS_GridLayout
        With dmtGrid
            .GridID = "HREW"
            .GridView = dgvList
            .Layout()
        End With

        Dim slkObjectList As New CL_slkObjectList
        With slkObjectList
            .Search = slkObjectID
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In Libs.JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row), Libs.JS_Common.JS_dtObject))
        End With
    End Sub
    Private Sub DataLoad()
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    ''' <summary>
    ''' Every control binds to the same ListBind, so moving its Position changes the grid row and
    ''' all edit fields together.
    ''' </summary>
    Private Sub DataBind()
        nudAcciType.DataBindings.Add("Value", List.ListBind, "AcciType", True)
        cldAcciDate.DataBindings.Add("DateTime", List.ListBind, "AcciDate", True)
        slkObjectID.DataBindings.Add("Text", List.ListBind, "ObjectID", True)
        cldInsurDate.DataBindings.Add("DateTime", List.ListBind, "InsurDate", True)
        nudInsurAmt.DataBindings.Add("Value", List.ListBind, "InsurAmt", True)
        cldDonateDate.DataBindings.Add("DateTime", List.ListBind, "DonateDate", True)
        nudDonateAmt.DataBindings.Add("Value", List.ListBind, "DonateAmt", True)
        txtRemark1.DataBindings.Add("Text", List.ListBind, "Remark1", True)
        txtRemark2.DataBindings.Add("Text", List.ListBind, "Remark2", True)
    End Sub
    ''' <summary>
    ''' Clears earlier error marks and passes the form's current iStatus to List.iSave before any
    ''' check. Returns False at the first failed check, leaving error marks on the offending
    ''' controls.
    ''' </summary>
    Private Function BefSave() As Boolean
        Libs.JS_Common.JS_ErrorPro.Clear()
        List.ListWrite()
        List.iSave = iStatus
        If Libs.JS_Funs.JS_ErrorValidate(nudAcciType, "") Then Return False
        ' Payment dates must fall on a later day than the accident: accident on the 10th and
        ' insurance paid on the 10th gives 0 and is rejected, while payment on the 11th gives 1
        ' and passes.
        If DateDiff(DateInterval.Day, cldAcciDate.DateTime, cldInsurDate.DateTime) <= 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldAcciDate, "Ngày bị tai nạn < Ngày bảo hiểm thanh toán.")
            Libs.JS_Common.JS_ErrorPro.SetError(cldInsurDate, "Ngày bị tai nạn < Ngày bảo hiểm thanh toán.")
            Return False
        End If
        If DateDiff(DateInterval.Day, cldAcciDate.DateTime, cldDonateDate.DateTime) <= 0 Then
            Libs.JS_Common.JS_ErrorPro.SetError(cldAcciDate, "Ngày bị tai nạn < Ngày Công ty thanh toán.")
            Libs.JS_Common.JS_ErrorPro.SetError(cldDonateDate, "Ngày bị tai nạn < Ngày Công ty thanh toán.")
            Return False
        End If
        ' Duplicate check runs last, after ListWrite.
        If List.ListExists() Then
            Libs.JS_Common.JS_ErrorPro.SetError(slkObjectID, "Tai nạn LĐ này đã nhập.")
            Return False
        End If
        Return True
    End Function
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters: DataLoad creates the ListBind that DataBind attaches the controls to.
        IniGrid()
        DataLoad()
        DataBind()

        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName
        
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()

        ' Restores the row chosen by the caller; the default of -1 is left to the binding source
        ' to handle.
        List.ListBind.Position = Position
    End Sub
    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' With at least one row the form starts in browse mode (1), otherwise in empty mode (0).
        iStatus = CByte(IIf(List.ListCount() > 0, 1, 0))
    End Sub
    Private Sub slkObjectID_TextChanged(sender As Object, e As System.EventArgs) Handles slkObjectID.TextChanged
        txtObjectName.Text = slkObjectID.GetColumnValue("ObjectName1", "")
    End Sub
    
#Region "ActionBar"
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        nudAcciType.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel() Then
            ' AcceptChanges drops the removed row from the table's pending changes.
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = CByte(IIf(List.ListCount() > 0, 1, 0))
            ' Keeps the cursor near the deleted row: with 3 rows and index 2 deleted, 2 rows
            ' remain, 2 >= 2, so it moves to the last row, index 1.
            If JS_ActionBar1.PositionOld >= List.ListBind.Count Then
                List.ListBind.MoveLast()
            Else
                List.ListBind.Position = JS_ActionBar1.PositionOld
            End If
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        slkObjectID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        ' Ends the pending edit and returns to browse mode only when validation passes and
        ' ListSave reports success.
        If BefSave() = False Then Exit Sub
        With List
            .ListBind.EndEdit()
            If .ListSave Then iStatus = 1
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' The unsaved new row is still counted, so fewer than 2 rows means it was the only
                ' one and the form goes back to empty mode.
                If List.ListCount() < 2 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
            Case 3
                iStatus = 1
                ' Reverts every pending change in the table, not only the current row.
                List.ListData.RejectChanges()
        End Select
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
    End Sub
    Private Sub JS_ActionBar1_MenuClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                iStatus = 2
                List.ListCopy()
                slkObjectID.Focus()
        End Select
    End Sub
#End Region

    Private Sub nudAcciType_ValueChanged(sender As Object, e As EventArgs) Handles nudAcciType.ValueChanged
        ' Only types 1 and 2 have a label; any other value blanks the description.
        Select Case nudAcciType.Value
            Case 1
                txtAcciType.Text = "Tai nạn trong lao động"
            Case 2
                txtAcciType.Text = "Tai nạn ngoài lao động"
            Case Else
                txtAcciType.Text = ""
        End Select
    End Sub
End Class
