' A dialog that changes a catalog entry's code to a new one typed by the user. Load shows the
' current code in both boxes. Save then rejects an invalid or reserved code. Unless merging is
' ticked, it also rejects a code that already exists. It then runs the move procedure and closes
' with OK only if that succeeds.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports System.Data
Imports DevExpress.XtraEditors

Public Class CL_frmReID
    Property CLID As String
    Property CLName As String
    Property EntryID As String = ""

    Property ID1 As String
    Property ID2 As String
    Property MaxLen As Integer = 30

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.iStatus = 3
        grbCL.Text = "Danh mục: " & CLName
        Me.txtID1.Text = Me.ID1
        ' The new-code box starts with the current code, so the user edits it rather than typing
        ' from scratch.
        Me.txtID2.Text = Me.ID1
        Me.txtID2.Properties.MaxLength = Me.MaxLen

        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.CloseEnable = True

    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtID2.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True
        ID2 = txtID2.Text

        JS_ErrorPro.Clear()
        If JS_ErrorValidate(txtID2, "") Then
            Exit Sub
        End If

        If ID2.Equals("ZZZ") Then
            JS_ErrorPro.SetError(txtID2, "Không được sử dụng mã ZZZ")
            txtID2.Focus()
            Exit Sub
        End If
        ' When merge is ticked, an existing target code is allowed, so the duplicate check is
        ' skipped.
        If Not chkIsMerge.Checked Then
            If CheckDup() Then
                JS_ErrorPro.SetError(txtID2, "Mã này đã tồn tại. Anh/Chị vui lòng kiểm tra lại")
                txtID2.Focus()
                Exit Sub
            End If
        End If

        If RunSP() Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Function CheckDup() As Boolean
        CheckDup = False
        Dim dt As New DataTable
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spIDMove_Chk"
            .SqlParaClear()
            .SqlParaAdd("@CLID", CLID)
            .SqlParaAdd("@ID2", ID2)
            dt = .ReturnDataTable
        End With
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                ' Only the first row's iCount is read; a missing or empty result counts as no
                ' duplicate.
                If dt.Rows(0).Item("iCount") > 0 Then CheckDup = True
            End If
        End If
    End Function

    Private Function RunSP() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "CL_spIDMove_Move"
            .SqlParaClear()
            .SqlParaAdd("@UserID", JS_LoginID)
            .SqlParaAdd("@CLID", CLID)
            ' An empty EntryID falls back to ID1 as the source code; otherwise EntryID is moved.
            .SqlParaAdd("@ID1", IIf(EntryID.Equals(""), ID1, EntryID))
            .SqlParaAdd("@ID2", ID2)
            .SqlParaAdd("@IsDel", 1)
            .SqlParaAdd("@OutputName", JS_OutputName)
            Return .ExecNonTrans
        End With
    End Function

End Class
