' Checks the employee entry form before it is saved and runs a set of detail grids that each list
' records tied to the employee shown on the form. BefSave clears old error icons and checks the
' required fields. Past step 1, it also commits the bound edit, checks the date order and checks
' for a clashing ID. Each detail list follows one pattern. A Grid method applies a layout under
' the form's MenuID plus one letter and turns on checkbox multi-select. A Data method loads the
' rows for the employee in txtEmpRowID and binds them to the grid. A double-click handler opens a
' modal detail form at the focused row and reloads the list once it closes. Double-click editing
' depends on the shared iStatus field being 1.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class HR_frmEmpList
    Inherits JS_Form

#Region "Ham Xu Ly Du Lieu (_B_25)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu Nhap Lieu  =======================================
    ' ==================================================================================================
    ' ==================================================================================================
    Private Function BefSave(ByVal iStep As Byte) As Boolean
        ' iStep picks how deep the check goes. Step 1 stops after the required fields, and any
        ' other value goes on to the commit, the date rule and the duplicate test. The function
        ' returns False at the first stage that fails, with the error shown on the offending
        ' control through JS_ErrorPro. Clearing the provider first removes icons left by an
        ' earlier attempt, so only the current failures show.
        JS_ErrorPro.Clear()
        ' ListWrite and the copy of iStatus into List.iSave run before any check, so List holds
        ' the form's current status even when validation then fails and the save is abandoned.
        List.ListWrite()
        List.iSave = iStatus
        ' VB Or evaluates every operand, so all six JS_ErrorValidate calls run and each empty or
        ' invalid field can get its own error mark in one pass, where OrElse would stop at the
        ' first one. A True from any call counts as a failure.
        If JS_ErrorValidate(txtEmpID, "") Or JS_ErrorValidate(txtEmpName, "") Or JS_ErrorValidate(cmbBirthPlaceID, "") _
            Or JS_ErrorValidate(txtPermanentAddr, "") Or JS_ErrorValidate(cmbSexID, "") Or JS_ErrorValidate(cmbAcademicID, "") Then Return False

        ' Step 1 is the lighter check and skips the commit and the cross-field rules below.
        If iStep = 1 Then Return True
        ' Moving focus to txtEmpName takes it off whichever editor was active. That editor can
        ' then hand its pending value to its binding before EndCurrentEdit commits the row.
        txtEmpName.Focus()
        ' Commits the pending edit of the current item of List.ListData, so the checks that follow
        ' and the save work from the values now on screen.
        Me.BindingContext(List.ListData).EndCurrentEdit()
        'Kiem tra du lieu
        If DateDiff(DateInterval.Day, cldEnterDate.DateTime, cldJoinDate.DateTime) < 0 Then
            ' DateDiff with DateInterval.Day gives JoinDate minus EnterDate in whole days. A
            ' negative result means the join date is before the enter date. For example, entering
            ' on the 10th and joining on the 5th gives -5 and fails, while equal dates give 0 and
            ' pass. Both date controls get the same message, so the user sees the conflicting
            ' pair.
            JS_ErrorPro.SetIconAlignment(cldEnterDate, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetIconAlignment(cldJoinDate, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(cldEnterDate, "Ngày vào làm <= Ngày gia nhập.")
            JS_ErrorPro.SetError(cldJoinDate, "Ngày vào làm <= Ngày gia nhập.")
            Return False
        End If
        'Neu truong hop them ma hang va ma hang bi trung
        If JS_ErrorValidate(txtEmpID, "") = True Then Return False
        ' txtEmpID is checked again just before the existence test. A True from ListExists is
        ' treated as a clash with an existing employee code, and it blocks the save with a
        ' duplicate-code message on txtEmpID.
        If List.ListExists() Then
            JS_ErrorPro.SetIconAlignment(txtEmpID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtEmpID, "Mã nhân viên bị trùng.")
            Return False
        End If

        ' Reached only when every check for the requested step has passed.
        Return True
    End Function

#End Region
#Region "Ham Xu Ly Du Lieu List Hop Dong (_C_88)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Hop Dong  =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridContract()
        ' GridID is the form's MenuID plus a one-letter suffix. Each Grid method in this class
        ' uses a different letter (C, S, J, P, I, U, R, B, X, E, F, Q, A, W), so JS_GridLayout
        ' handles every detail grid under its own ID.
        Dim cls As New JS_GridLayout
        With cls
            .GridID = MenuAllow.MenuID & "C"
            .GridView = dgvContract
            .Layout()
        End With
        ' Checkbox row selection lets the user tick several rows. The double-click handler passes
        ' on the focused row, not the ticked set.
        dgvContract.OptionsSelection.MultiSelect = True
        dgvContract.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataContract()
        ' A new HR_clsEmpContract is built on each call, filtered by the row ID in txtEmpRowID,
        ' and its ListBind replaces the grid's DataSource. Calling this method again is therefore
        ' how the grid is refreshed.
        Dim cls As New HR_clsEmpContract
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcContract.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvContract_DoubleClick(sender As Object, e As EventArgs) Handles dgvContract.DoubleClick
        ' The detail form opens only while iStatus is 1; in any other state a double-click does
        ' nothing.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpContract
        With frm
            ' The child gets the object returned by MenuAllow.Clone, and the suffix is added to
            ' that object's MenuID. This form's own MenuAllow reference is left as it was for the
            ' other grids, and the suffix matches the one GridContract uses.
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = MenuAllow.MenuID & "C"
            ' The child's List gets the employee's row ID, code and name from this form's text
            ' boxes, so it works on the same employee.
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            ' FocusedRowHandle is the grid's handle for the focused row and becomes the detail
            ' form's starting position.
            .Position = dgvContract.FocusedRowHandle
            ' ShowDialog blocks until the detail form closes, so the reload below runs only after
            ' the user is done with it.
            .ShowDialog()
        End With
        ' Reloads the list so rows added, changed or removed in the detail form show up here.
        DataContract()
    End Sub
#End Region
#Region "Ham Xu Ly Du Lieu List Luong (_D_90)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Luong  =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridSalary()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvSalary is kept under the MenuID with suffix S.
            .GridID = MenuAllow.MenuID & "S"
            .GridView = dgvSalary
            .Layout()
        End With
        ' Checkbox multi-select, as on the contract grid.
        dgvSalary.OptionsSelection.MultiSelect = True
        dgvSalary.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataSalary()
        ' Loads the salary rows for the employee in txtEmpRowID and rebinds dgcSalary. Each call
        ' replaces the previous data source.
        Dim cls As New HR_clsEmpSalary
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcSalary.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvSalary_DoubleClick(sender As Object, e As EventArgs) Handles dgvSalary.DoubleClick
        ' Opens the detail form only when iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpSalary
        With frm
            .MenuAllow = MenuAllow.Clone
            ' The suffix S matches GridSalary and is applied to the cloned MenuAllow, not this
            ' form's.
            .MenuAllow.MenuID = MenuAllow.MenuID & "S"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            ' Opens the detail form at the row focused in dgvSalary.
            .Position = dgvSalary.FocusedRowHandle
            .ShowDialog()
        End With
        ' Runs after the modal form closes, so the grid reflects its changes.
        DataSalary()
    End Sub
#End Region
#Region "Ham Xu Ly Du Lieu List Thay Doi Cong Tac (_E_92)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Thay Doi Cong Tac  =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridJob()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvJob is kept under the MenuID with suffix J.
            .GridID = MenuAllow.MenuID & "J"
            .GridView = dgvJob
            .Layout()
        End With
        dgvJob.OptionsSelection.MultiSelect = True
        dgvJob.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataJob()
        ' Loads the job rows for the employee in txtEmpRowID and replaces the data source of
        ' dgcJob.
        Dim cls As New HR_clsEmpJob
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcJob.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvJob_DoubleClick(sender As Object, e As EventArgs) Handles dgvJob.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpJob
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix J matches GridJob.
            .MenuAllow.MenuID = MenuAllow.MenuID & "J"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvJob.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcJob once the modal detail form has closed.
        DataJob()
    End Sub
#End Region
#Region "Ham Xu Ly Du Lieu List Ky Luat (_F_94)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Ky Luat  =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridPunish()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvPunish is kept under the MenuID with suffix P.
            .GridID = MenuAllow.MenuID & "P"
            .GridView = dgvPunish
            .Layout()
        End With
        dgvPunish.OptionsSelection.MultiSelect = True
        dgvPunish.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataPunish()
        ' Loads the punish rows for the employee in txtEmpRowID and rebinds dgcPunish.
        Dim cls As New HR_clsEmpPunish
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcPunish.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvPunish_DoubleClick(sender As Object, e As EventArgs) Handles dgvPunish.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpPunish
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix P matches GridPunish.
            .MenuAllow.MenuID = MenuAllow.MenuID & "P"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvPunish.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcPunish once the modal detail form has closed.
        DataPunish()
    End Sub
#End Region
#Region "Ham Xu Ly Du Lieu List Khen Thuong (_G_96)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Khen Thuong  =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridBonus()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvBonus is kept under the MenuID with suffix I.
            .GridID = MenuAllow.MenuID & "I"
            .GridView = dgvBonus
            .Layout()
        End With
        dgvBonus.OptionsSelection.MultiSelect = True
        dgvBonus.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataBonus()
        ' Loads the bonus rows for the employee in txtEmpRowID and rebinds dgcBonus.
        Dim cls As New HR_clsEmpBonus
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcBonus.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvBonus_DoubleClick(sender As Object, e As EventArgs) Handles dgvBonus.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpBonus
        With frm
            .MenuAllow = MenuAllow.Clone
            .MenuAllow.MenuID = MenuAllow.MenuID & "i"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvBonus.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcBonus once the modal detail form has closed.
        DataBonus()
    End Sub
#End Region
#Region "Ham Xu Ly Du Lieu List Ao Dong Phuc (_H_98)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Ao Dong Phuc   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridUniform()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvUniform is kept under the MenuID with suffix U.
            .GridID = MenuAllow.MenuID & "U"
            .GridView = dgvUniform
            .Layout()
        End With
        dgvUniform.OptionsSelection.MultiSelect = True
        dgvUniform.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataUniform()
        ' Loads the uniform rows for the employee in txtEmpRowID and rebinds dgcUniform.
        Dim cls As New HR_clsEmpUniform
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcUniform.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvUniform_DoubleClick(sender As Object, e As EventArgs) Handles dgvUniform.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpUniform
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix U matches GridUniform.
            .MenuAllow.MenuID = MenuAllow.MenuID & "U"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvUniform.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcUniform once the modal detail form has closed.
        DataUniform()
    End Sub
#End Region
#Region "Ham Xu Ly Du Lieu List Dia Chi (_I_81)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Dia Chi   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridAddr()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvAddr is kept under the MenuID with suffix R.
            .GridID = MenuAllow.MenuID & "R"
            .GridView = dgvAddr
            .Layout()
        End With
        dgvAddr.OptionsSelection.MultiSelect = True
        dgvAddr.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataAddr()
        ' Loads the address rows for the employee in txtEmpRowID and rebinds dgcAddr.
        Dim cls As New HR_clsEmpAddr
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcAddr.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvAddr_DoubleClick(sender As Object, e As EventArgs) Handles dgvAddr.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpAddr
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix R matches GridAddr.
            .MenuAllow.MenuID = MenuAllow.MenuID & "R"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvAddr.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcAddr once the modal detail form has closed.
        DataAddr()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Tai Khoan (_J_83)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Tai Khoan   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridBank()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvBank is kept under the MenuID with suffix B.
            .GridID = MenuAllow.MenuID & "B"
            .GridView = dgvBank
            .Layout()
        End With
        dgvBank.OptionsSelection.MultiSelect = True
        dgvBank.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataBank()
        ' Loads the bank rows for the employee in txtEmpRowID and rebinds dgcBank.
        Dim cls As New HR_clsEmpBank
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcBank.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvBank_DoubleClick(sender As Object, e As EventArgs) Handles dgvBank.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpBank
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix B matches GridBank.
            .MenuAllow.MenuID = MenuAllow.MenuID & "B"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvBank.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcBank once the modal detail form has closed.
        DataBank()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Quan He Co Quan (_W_26)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Quan He Co Quan   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridExp()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvExp is kept under the MenuID with suffix X.
            .GridID = MenuAllow.MenuID & "X"
            .GridView = dgvExp
            .Layout()
        End With
        dgvExp.OptionsSelection.MultiSelect = True
        dgvExp.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataExp()
        ' Loads the Exp rows for the employee in txtEmpRowID and rebinds dgcExp.
        Dim cls As New HR_clsEmpExp
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcExp.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvExp_DoubleClick(sender As Object, e As EventArgs) Handles dgvExp.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpExp
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix X matches GridExp.
            .MenuAllow.MenuID = MenuAllow.MenuID & "X"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvExp.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcExp once the modal detail form has closed.
        DataExp()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Hoc Van (_K_85)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Hoc Van   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridEdu()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvEdu is kept under the MenuID with suffix E.
            .GridID = MenuAllow.MenuID & "E"
            .GridView = dgvEdu
            .Layout()
        End With
        dgvEdu.OptionsSelection.MultiSelect = True
        dgvEdu.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataEdu()
        ' Loads the Edu rows for the employee in txtEmpRowID and rebinds dgcEdu.
        Dim cls As New HR_clsEmpEdu
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcEdu.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvEdu_DoubleClick(sender As Object, e As EventArgs) Handles dgvEdu.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpEdu
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix E matches GridEdu.
            .MenuAllow.MenuID = MenuAllow.MenuID & "E"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvEdu.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcEdu once the modal detail form has closed.
        DataEdu()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Gia Dinh (_L_87)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Gia Dinh   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridFamily()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvFamily is kept under the MenuID with suffix F.
            .GridID = MenuAllow.MenuID & "F"
            .GridView = dgvFamily
            .Layout()
        End With
        dgvFamily.OptionsSelection.MultiSelect = True
        dgvFamily.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataFamily()
        ' Loads the family rows for the employee in txtEmpRowID and rebinds dgcFamily.
        Dim cls As New HR_clsEmpFamily
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcFamily.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvFamily_DoubleClick(sender As Object, e As EventArgs) Handles dgvFamily.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpFamily
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix F matches GridFamily.
            .MenuAllow.MenuID = MenuAllow.MenuID & "F"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvFamily.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcFamily once the modal detail form has closed.
        DataFamily()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Thoi Viec (_M_90)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Thoi Viec   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridQuit()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvQuit is kept under the MenuID with suffix Q.
            .GridID = MenuAllow.MenuID & "Q"
            .GridView = dgvQuit
            .Layout()
        End With
        dgvQuit.OptionsSelection.MultiSelect = True
        dgvQuit.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataQuit()
        ' Loads the quit rows for the employee in txtEmpRowID and rebinds dgcQuit.
        Dim cls As New HR_clsEmpQuit
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcQuit.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvQuit_DoubleClick(sender As Object, e As EventArgs) Handles dgvQuit.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpQuit
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix Q matches GridQuit.
            .MenuAllow.MenuID = MenuAllow.MenuID & "Q"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvQuit.FocusedRowHandle
            ' IsQuited gets the current state of chkIsQuited. This is the only detail form in this
            ' class that receives a value beyond the employee fields and the position.
            .IsQuited = chkIsQuited.Checked
            .ShowDialog()
        End With
        ' Reloads dgcQuit once the modal detail form has closed.
        DataQuit()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Bao Hiem (_N_27)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Bao Hiem   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridAcciInsur()
        Dim cls As New JS_GridLayout
        With cls
            ' Layout for dgvAcciInsur is kept under the MenuID with suffix A.
            .GridID = MenuAllow.MenuID & "A"
            .GridView = dgvAcciInsur
            .Layout()
        End With
        dgvAcciInsur.OptionsSelection.MultiSelect = True
        dgvAcciInsur.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
    Private Sub DataAcciInsur()
        ' Loads the AcciInsur rows for the employee in txtEmpRowID and rebinds dgcAcciInsur.
        Dim cls As New HR_clsEmpAcciInsur
        With cls
            .EmpRowID = txtEmpRowID.Text
            .ListLoad()
            dgcAcciInsur.DataSource = .ListBind
        End With
    End Sub

    Private Sub dgvAcciInsur_DoubleClick(sender As Object, e As EventArgs) Handles dgvAcciInsur.DoubleClick
        ' Does nothing unless iStatus is 1.
        If iStatus <> 1 Then Exit Sub
        Dim frm As New HR_frmEmpAcciInsur
        With frm
            .MenuAllow = MenuAllow.Clone
            ' Suffix A matches GridAcciInsur.
            .MenuAllow.MenuID = MenuAllow.MenuID & "A"
            .List.EmpRowID = txtEmpRowID.Text
            .List.EmpID = txtEmpID.Text
            .List.EmpName = txtEmpName.Text
            .Position = dgvAcciInsur.FocusedRowHandle
            .ShowDialog()
        End With
        ' Reloads dgcAcciInsur once the modal detail form has closed.
        DataAcciInsur()
    End Sub
#End Region

#Region "Ham Xu Ly Du Lieu List Lich Su Tai Nan (_O_28)"
    ' ==================================================================================================
    ' ==================================================================================================
    ' ===============================   Xu Ly Du Lieu List Lich Su Tai Nan   =======================================
    ' ==================================================================================================
    ' ==================================================================================================

    Private Sub GridAcciHist()
        ' Layout for dgvAcciHist is kept under the MenuID with suffix W, distinct from every other
        ' grid's letter here.
        Dim cls As New JS_GridLayout
        With cls
            .GridID = MenuAllow.MenuID & "W"
            .GridView = dgvAcciHist
            .Layout()
        End With
        ' Checkbox multi-select, as on the other detail grids.
        dgvAcciHist.OptionsSelection.MultiSelect = True
        dgvAcciHist.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub
#End Region

End Class
