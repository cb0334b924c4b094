' Copies the norm of the row given by MRowID to the colors picked in AP_ColorList, using one of
' two stored procedures. The caller sets the four properties before showing the form, and Me_Load
' copies the item, color and size IDs into read-only text boxes. On a print-bar click, the code
' validates, saves the color selection and then runs the copy the user chose. The form closes with
' DialogResult.OK only when the copy succeeds.
#Region "IMPORTS"

Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.AD

#End Region

Public Class MM_frmNormCopy2Color

#Region "MEMBERS"

    Public Property MRowID As String
    Public Property ItemID As String
    Public Property ColorID As String
    Public Property SizeID As String

#End Region

#Region "EVENTS"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'VUA MOI THEM
        txtItemID.Text = ItemID
        txtColorID.Text = ColorID
        txtSizeID.Text = SizeID

        'Sao chep mau mới cho Màu
        With AP_ColorList
            ' Each load gets a new SessionID, and both copy methods pass this same value as
            ' @SessionID.
            .Listed.SessionID = JS_Funs.JS_NewID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIC"
            .Listed.FilterID = "CLIC"
        End With


        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
            ' Codes 0, 2 and 4 are removed, so only the remaining codes can be chosen.
            .RowRemove("0")
            .RowRemove("2")
            .RowRemove("4")
        End With

        ' Setting the text fires cmbiApp_TextChanged, which fills txtiAppName.
        cmbiApp.Text = 1


        'Print
        JS_PrintBar1.PrintEnable = True

    End Sub

    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        'MSG
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub

    ''' <summary>
    ''' Any failing step exits early, leaving the form open and DialogResult unchanged.
    ''' </summary>
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        'Bat dau kiem tra
        If Not BefSave() Then Exit Sub

        'Data add
        If Not AP_ColorList.DataSave() Then Exit Sub

        ' An option value of 1 runs MM_spNorm_Color3, and any other value runs MM_spNorm_Color2.
        If CByte(optCopy.EditValue) = 1 Then
            If Copy1() Then
                Me.DialogResult = DialogResult.OK
            End If
        Else
            If Copy2() Then
                Me.DialogResult = DialogResult.OK
            End If
        End If

    End Sub

#End Region


#Region "METHODS"

    ''' <summary>
    ''' Clearing the old errors first means no stale marks remain, and the function stops at the
    ''' first failing check.
    ''' </summary>
    Private Function BefSave() As Boolean
        'Xoa tin can bao loi
        JS_Common.JS_ErrorPro.Clear()

        'Kiem tra tinh trang xet duyet
        If JS_Funs.JS_ErrorValidate(cmbiApp, "") Then Return False

        'Du lieu chon Mau
        If AP_ColorList.IsErrorValidate Then Return False


        Return True
    End Function


#Region "BUSSNISS"

    Public Function Copy1() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Color3"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", AP_ColorList.Listed.SessionID)
            .SqlParaAdd("@MRowID", Me.MRowID)
            .SqlParaAdd("@ColorID2", AP_ColorList.Text)
            .SqlParaAdd("@iApp", CByte(cmbiApp.Text))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

    ''' <summary>
    ''' Copy2 is identical to Copy1 except for the procedure name, and it returns ExecNonQuery's
    ''' success flag.
    ''' </summary>
    Public Function Copy2() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Color2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", AP_ColorList.Listed.SessionID)
            .SqlParaAdd("@MRowID", Me.MRowID)
            .SqlParaAdd("@ColorID2", AP_ColorList.Text)
            .SqlParaAdd("@iApp", CByte(cmbiApp.Text))
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function

#End Region


#End Region
   
End Class
