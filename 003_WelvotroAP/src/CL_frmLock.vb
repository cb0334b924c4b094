' Sets or clears the lock flag on checked catalog entries, one stored procedure call per row.
' Setting CLID creates MenuAllow for the login user and branch and reads its rights, so CLID must
' be set before CLName and before the form loads. Load picks the default option from those rights
' and enables each choice according to one of them. Save sends the choice as a Boolean for every
' checked row of the GridView, or of the GridBand when no GridView is set.
Imports Welvotro.Libs
Imports Welvotro.Libs.JS_Common

Public Class CL_frmLock
    Public Property ColID As String
    Public Property GridView As JS_GridView
    Public Property GridBand As JS_GridBand
    Private Property IsLocked As Boolean
    ''' <summary>
    ''' The list's menu code, for callers that hand no MenuAllow: the user's rights on it are read
    ''' here, in the login branch.
    ''' </summary>
    Public Property CLID As String
        Get
            Return MenuAllow.MenuID
        End Get
        Set(value As String)
            MenuAllow = New JS_MenuAllow With {.MenuID = value, .UserID = JS_LoginID, .BranchID = JS_BranchID}
            MenuAllow.AllowGet()
        End Set
    End Property
    Public Property CLName As String
        Get
            Return MenuAllow.MenuName
        End Get
        Set(value As String)
            MenuAllow.MenuName = value
        End Set
    End Property

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        iStatus = 3
        grbCL.Text = "Danh mục: " & MenuAllow.MenuName
        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True
        ' The value 2 is kept when the user has neither right; when both are true, the IsCL check
        ' runs last, so 1 wins.
        opt.EditValue = CByte(2)
        If MenuAllow.IsOP Then
            opt.EditValue = CByte(0)
        End If
        If MenuAllow.IsCL Then
            opt.EditValue = CByte(1)
        End If

        opt.Properties.Items(0).Enabled = MenuAllow.IsCL
        opt.Properties.Items(1).Enabled = MenuAllow.IsOP
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Any other value, such as the default 2, leaves Save doing nothing and the dialog open.
        If Not {0, 1}.Contains(CByte(opt.EditValue)) Then Exit Sub

        JS_ActionBar1.SaveEnable = True
        ' 0 becomes False and 1 becomes True.
        IsLocked = CBool(opt.EditValue)

        ' GridView takes precedence; if neither grid is set, no row is sent and the dialog still
        ' returns OK.
        If GridView IsNot Nothing Then
            For Each dr As DataRow In GridView.CheckSelection.SelectedRows
                ' The loop stops at the first failed row, so earlier rows keep their new state and
                ' DialogResult is not set.
                If Not RunSP(CStr(dr(ColID))) Then Exit Sub
            Next

        ElseIf GridBand IsNot Nothing Then
            For Each dr As DataRow In GridBand.CheckSelection.SelectedRows
                If Not RunSP(CStr(dr(ColID))) Then Exit Sub
            Next

        End If

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The entry ID is read from column ColID, and each entry is a separate execution.
    ''' </summary>
    Private Function RunSP(entryID As String) As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spIDLock_Set"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@CLID", MenuAllow.MenuID)
            .SqlParaAdd("@EntryID", entryID)
            .SqlParaAdd("@IsLocked", IsLocked)
            Return .ExecNonTrans()
        End With
    End Function
End Class
