' Edits the up to six employees assigned to one weighing record, which the caller passes in
' through WeighingRow. On load, each of six search lookups is bound to the active-employee list
' and filled from the row's Emp1ID to Emp6ID, and choosing an employee fills the matching name
' box. On save, the first slot is validated, then all six EmpRowID values go with the record's
' mRowID to a stored procedure. Delete blanks every slot and saves the same way. The dialog
' returns OK only when that call succeeds.
Imports DevExpress.XtraEditors
Imports Welvotro.Libs

Public Class SS_frmWeighingEmp
    ''' <summary>
    ''' Must be set before the form is shown, because Me_Load and Save read mRowID and the Emp
    ''' columns from it.
    ''' </summary>
    Public WeighingRow As DataRow

    ''' <summary>
    ''' Each lookup gets its own list object, and each one offers only employees with IsQuited=0.
    ''' </summary>
    Private Sub IniForm()
        Dim cls1 As New CL.HR_slkEmp2List : With cls1
            .Search = slkEmp1ID : .Where = " WHERE (IsQuited=0)" : .DataSet(JS_dtEmp2) : End With
        Dim cls2 As New CL.HR_slkEmp2List : With cls2
            .Search = slkEmp2ID : .Where = " WHERE (IsQuited=0)" : .DataSet(JS_dtEmp2) : End With
        Dim cls3 As New CL.HR_slkEmp2List : With cls3
            .Search = slkEmp3ID : .Where = " WHERE (IsQuited=0)" : .DataSet(JS_dtEmp2) : End With
        Dim cls4 As New CL.HR_slkEmp2List : With cls4
            .Search = slkEmp4ID : .Where = " WHERE (IsQuited=0)" : .DataSet(JS_dtEmp2) : End With
        Dim cls5 As New CL.HR_slkEmp2List : With cls5
            .Search = slkEmp5ID : .Where = " WHERE (IsQuited=0)" : .DataSet(JS_dtEmp2) : End With
        Dim cls6 As New CL.HR_slkEmp2List : With cls6
            .Search = slkEmp6ID : .Where = " WHERE (IsQuited=0)" : .DataSet(JS_dtEmp2) : End With


    End Sub
    ''' <summary>
    ''' Only the first employee slot is required, so slots 2 to 6 may be saved empty.
    ''' </summary>
    Private Function BefSave() As Boolean
        If JS_ErrorValidate(slkEmp1ID, "") Then Return False
        Return True
    End Function
    ''' <summary>
    ''' A slot with no selection sends an empty string instead of an EmpRowID. The Boolean from
    ''' ExecNonTrans decides whether the callers close the dialog.
    ''' </summary>
    Private Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "SS_spWeighing_Save3"
            .SqlParaClear()
            .SqlParaAdd("@mRowID", WeighingRow.Item("mRowID"))
            .SqlParaAdd("@EmpRow1ID", slkEmp1ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@EmpRow2ID", slkEmp2ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@EmpRow3ID", slkEmp3ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@EmpRow4ID", slkEmp4ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@EmpRow5ID", slkEmp5ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@EmpRow6ID", slkEmp6ID.GetColumnValue("EmpRowID", ""))
            .SqlParaAdd("@MenuID", MenuAllow.MenuID) : .SqlParaAdd("@LoginID", JS_LoginID)
            Return .ExecNonTrans
        End With
    End Function


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IniForm()
        ' IniForm runs first so the lookups have their data before their Text is set from the row.
        txtMRowID.Text = WeighingRow.Item("mRowID")

        slkEmp1ID.Text = WeighingRow.Item("Emp1ID")
        slkEmp2ID.Text = WeighingRow.Item("Emp2ID")
        slkEmp3ID.Text = WeighingRow.Item("Emp3ID")
        slkEmp4ID.Text = WeighingRow.Item("Emp4ID")

        slkEmp5ID.Text = WeighingRow.Item("Emp5ID")
        slkEmp6ID.Text = WeighingRow.Item("Emp6ID")
        Me.Focus()
    End Sub

    ''' <summary>
    ''' The name box follows the selection and becomes an empty string when no employee matches.
    ''' </summary>
    Private Sub slkEmp1ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkEmp1ID.EditValueChanged
        txtEmp1Name.Text = slkEmp1ID.GetColumnValue("EmpName", "")
    End Sub

    Private Sub slkEmp2ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkEmp2ID.EditValueChanged
        txtEmp2Name.Text = slkEmp2ID.GetColumnValue("EmpName", "")
    End Sub
    Private Sub slkEmp3ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkEmp3ID.EditValueChanged
        txtEmp3Name.Text = slkEmp3ID.GetColumnValue("EmpName", "")
    End Sub
    Private Sub slkEmp4ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkEmp4ID.EditValueChanged
        txtEmp4Name.Text = slkEmp4ID.GetColumnValue("EmpName", "")
    End Sub
    Private Sub slkEmp5ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkEmp5ID.EditValueChanged
        txtEmp5Name.Text = slkEmp5ID.GetColumnValue("EmpName", "")
    End Sub
    Private Sub slkEmp6ID_EditValueChanged(sender As Object, e As EventArgs) Handles slkEmp6ID.EditValueChanged
        txtEmp6Name.Text = slkEmp6ID.GetColumnValue("EmpName", "")
    End Sub

    Private Sub JS_ActionBar1_ClickSaveBef(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSaveBef
        ' Clears the previous attempt's error marks and messages so only this validation's results
        ' show.
        JS_ErrorPro.Clear() : JS_ActionBar1.MsgClear()
        If Not BefSave() Then JS_ActionBar1.SaveEnable = True : sender.Tag = "Deny"
    End Sub

    ''' <summary>
    ''' Clears the assignments rather than the weighing record, by saving all six slots empty. This
    ''' path calls Save directly, so BefSave's first-slot check is not applied.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        slkEmp1ID.Text = "" : slkEmp2ID.Text = "" : slkEmp3ID.Text = "" : slkEmp4ID.Text = ""
        slkEmp5ID.Text = "" : slkEmp6ID.Text = ""

        If Not Save() Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' On failure the form stays open and keeps the user's choices.
        If Not Save() Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
