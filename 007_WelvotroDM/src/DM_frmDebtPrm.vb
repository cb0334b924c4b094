' Shows a debt's reference details and lets the user save a new extension date for it. The caller
' sets the public properties before showing the form. Load and Undo both copy those properties
' into the controls. Save checks the extension limit first, then runs the stored procedure.
Imports Welvotro.Libs

Public Class DM_frmDebtPrm
    Public Property DebtType As String
    Public Property DebtID As String
    Public Property RefID As String
    Public Property DebtObjName As String
    Public Property InvRemark As String
    Public Property RefDate As Date
    Public Property DebtDate As Date
    Public Property DueDate As Date
    Public Property PrmDate As Date

    Private Sub DataLoad()
        txtRefID.Text = RefID
        txtDebtObjName.Text = DebtObjName
        txtInvRemark.Text = InvRemark
        cldRefDate.DateTime = RefDate
        cldDebtDate.DateTime = DebtDate
        cldDueDate.DateTime = DueDate
        cldPrmDate.DateTime = PrmDate

        ' Status returns to Normal after every load, including Undo.
        iStatus = EnumStatus.Normal
    End Sub

    Private Function BefSave() As Boolean
        If DebtType.Equals("AR") Then
            ' Only AR debts are limited. The whole-day gap from the due date to the extension date
            ' must not exceed SetupDM.iPrmDay. For example, due on the 1st and extended to the
            ' 20th gives 19, which is rejected when the limit is 15.
            If DateDiff(DateInterval.Day, cldDueDate.DateTime, cldPrmDate.DateTime) > AP.AP_Shared.SetupDM.iPrmDay Then
                JS_ErrorPro.SetError(cldPrmDate, String.Concat("Anh/Chị chỉ được phép gia hạn công nợ <= ", AP.AP_Shared.SetupDM.iPrmDay.ToString(), " ngày."))
                Return False
            End If
        End If

        Return True
    End Function

    Private Function Save() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "DM_spDebtList_Prm"

            .SqlParaClear()
            ' Only the debt ID, the new date and the login ID are sent. The other properties are
            ' for display only.
            .SqlParaAdd("@DebtID", DebtID)
            .SqlParaAdd("@PrmDate", cldPrmDate.DateTime)
            .SqlParaAdd("@CreatorID", JS_LoginID)

            Return .ExecNonTrans()
        End With
    End Function

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = EnumStatus.Edit
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = False Then Exit Sub
        If Save() Then
            ' An OK result tells the caller the save worked. A failed save leaves the dialog open.
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
