' Maintains the family-member records of one employee through a list object whose binding source
' drives the grid, the action bar and every detail field. Me_Load must run IniGrid, DataLoad and
' then DataBind in that order, because the field bindings attach to the binding source that
' DataLoad has already given to the grid and the bar. The action-bar handlers share iStatus: it is
' 2 while adding or copying and 3 while editing, and otherwise 1 or 0 depending on whether rows
' exist. BefSave, undo and the relationship-code handler all read it. Option Compare Text makes
' string comparisons such as the Select Case on the relationship code case-insensitive.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
''' <summary>
''' Form Thông tin gia đình
''' </summary>
''' <remarks></remarks>
Public Class HR_frmEmpFamily
    Inherits Welvotro.Libs.JS_Form

    ''' <summary>
    ''' Shared list object; its ListBind is the single binding source for the grid, the action bar
    ''' and all bound controls.
    ''' </summary>
    Public Property List As New HR_clsEmpFamily
    ''' <summary>
    ''' Row to select once loading ends; it is applied only after the bindings exist, so the detail
    ''' fields show that row.
    ''' </summary>
    Public Property Position As Integer = -1

#Region "Các hàm khởi tạo"
    Private Sub IniGrid()
        Dim Layout As New JS_GridLayout
        With Layout
            .GridID = "HREF"
            .GridView = dgvList
            .Layout()
        End With

        ' The two period combos are configured identically, one for PeriodID1 and one for
        ' PeriodID2.
        Dim cmb1 As New AD_cmbPeriodList
        With cmb1
            .Combo = cmbPeriodID1
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        Dim cmb2 As New AD_cmbPeriodList
        With cmb2
            .Combo = cmbPeriodID2
            .iRange = 0
            .iPeriodic = 1
            .DataLoad()
        End With

        Dim cmbWards As New HI_cmbWards
        With cmbWards
            .Combo = cmbWardsID
            .DataLoad()
        End With
    End Sub

    Private Sub DataLoad()
        ' Grid and action bar receive the same ListBind, so they share one current position.
        List.ListLoad()
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub

    Private Sub DataBind()
        txtFullName.DataBindings.Add(New Binding("Text", List.ListBind, "FullName", True))
        txtRelativeID.DataBindings.Add(New Binding("Text", List.ListBind, "RelativeID", True))
        txtRelative.DataBindings.Add(New Binding("Text", List.ListBind, "Relative", True))
        cldBirthDay.DataBindings.Add(New Binding("DateTime", List.ListBind, "BirthDay", True))

        txtOccupation.DataBindings.Add(New Binding("Text", List.ListBind, "Occupation", True))
        txtIDCard.DataBindings.Add(New Binding("Text", List.ListBind, "IDCard", True))
        txtTaxNo.DataBindings.Add(New Binding("Text", List.ListBind, "TaxNo", True))
        txtAddr.DataBindings.Add(New Binding("Text", List.ListBind, "Addr", True))
        txtTel.DataBindings.Add(New Binding("Text", List.ListBind, "Tel", True))
        txtBirthNo.DataBindings.Add(New Binding("Text", List.ListBind, "BirthNo", True))
        txtBirthFile.DataBindings.Add(New Binding("Text", List.ListBind, "BirthFile", True))

        chkIsPIT.DataBindings.Add(New Binding("Checked", List.ListBind, "IsPIT", True))
        cmbWardsID.DataBindings.Add(New Binding("Text", List.ListBind, "WardsID", True))

        cmbPeriodID1.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID1", True))
        cmbPeriodID2.DataBindings.Add(New Binding("Text", List.ListBind, "PeriodID2", True))

        txtRemark1.DataBindings.Add(New Binding("Text", List.ListBind, "Remark1", True))
        txtRemark2.DataBindings.Add(New Binding("Text", List.ListBind, "Remark2", True))
    End Sub

#End Region

#Region "Các hàm xử lý"
    Private Function BefSave() As Boolean
        ' Clears earlier error marks first so that marks from a previous attempt do not persist.
        JS_Common.JS_ErrorPro.Clear()
        ' Writes the edited fields back and passes the current status to the list before any
        ' checks run.
        List.ListWrite()
        List.iSave = iStatus

        ' Or (not OrElse) evaluates every check, so each failing control gets its own error mark
        ' rather than only the first one.
        Dim IsError As Boolean = JS_ErrorValidate(txtFullName, "")
        IsError = IsError Or JS_ErrorValidate(txtRelativeID, "")

        IsError = IsError Or JS_ErrorValidate(cmbWardsID, "")

        If IsError Then Return False

        ' The first period is required only when IsPIT is checked.
        If chkIsPIT.Checked Then
            If JS_ErrorValidate(cmbPeriodID1, "") Then Return False
        End If

        ' The code must exactly match one of the same four codes that txtRelativeID_TextChanged
        ' maps; for example "1" or "05" is rejected.
        If Not {"01", "02", "03", "04"}.Contains(txtRelativeID.Text) Then
            JS_Common.JS_ErrorPro.SetError(txtRelativeID, "Dữ liệu ô này phải 1 trong 4 mã: 01, 02, 03, 04")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Các xử lý sự kiện"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        IniGrid()
        DataLoad()
        DataBind()

        txtEmpID.Text = List.EmpID
        txtEmpName.Text = List.EmpName


        'Menu bổ sung
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
        JS_ActionBar1.ResizeWidth()

        ' Applied last so the bound controls reflect the chosen row.
        List.ListBind.Position = Position
    End Sub

    Private Sub dgvList_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Sets 1 when rows exist and 0 when the list is empty.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
        txtFullName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            ' Committing right after the removal keeps a later RejectChanges in undo from bringing
            ' the deleted row back.
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            ' Example: with 3 rows and index 2 deleted, Count becomes 2, so 2 < 2 is false and
            ' MoveLast selects index 1.
            If JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtFullName.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With List
            If .ListSave Then iStatus = 1
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        Select Case iStatus
            Case 2
                ' Undoing an add removes the unsaved row at the current position, while undoing an
                ' edit rejects the pending changes instead.
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then iStatus = 0 Else iStatus = 1
            Case 3
                iStatus = 1
                List.ListData.RejectChanges()
        End Select
        ' Both cases return to the row that was current before the action.
        List.ListBind.Position = JS_ActionBar1.PositionOld
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The grid stays usable only when CanClose is true, which stops row changes during an add
        ' or edit.
        dgcList.Enabled = CanClose
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                ' The status is set before ListCopy so that save and undo treat the copy like a
                ' new row.
                iStatus = 2
                List.ListCopy()
                txtFullName.Focus()
        End Select
    End Sub

    Private Sub txtRelativeID_TextChanged(sender As Object, e As EventArgs) Handles txtRelativeID.TextChanged
        ' Fills the relationship text only in status 2 or 3, so moving between rows while browsing
        ' does not overwrite stored values.
        If iStatus <= 1 Then Return
        Select Case txtRelativeID.Text
            Case "01"
                txtRelative.Text = "Con"
            Case "02"
                txtRelative.Text = "Vợ/Chồng"
            Case "03"
                txtRelative.Text = "Cha/mẹ"
            Case "04"
                txtRelative.Text = "Khác"
            Case Else
                txtRelative.Text = ""
        End Select
    End Sub

#End Region

End Class
