' Dialog that copies data for one record (MRowID) to a set of chosen sizes. On load it shows the
' passed item, color and size, gives the size list a fresh session ID and fills the application
' combo. On print it validates, saves the size list under that session, then runs one of two
' stored procedures with the same session ID. The dialog returns OK only if the procedure
' succeeds.
Imports Welvotro.Libs
Public Class MM_frmNormCopy2Size
    Inherits JS_Form
    Public Property MRowID As String
    Public Property ItemID As String
    Public Property ColorID As String
    Public Property SizeID As String


    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtItemID.Text = ItemID
        txtColorID.Text = ColorID
        txtSizeID.Text = SizeID

        With AP_SizeList
            ' A new session ID on each load keeps this dialog's saved size selections apart from
            ' any other open dialog's.
            .Listed.SessionID = JS_NewID()
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "CLIZ"
            .Listed.FilterID = "CLIZ"
        End With

        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
            ' These RowRemove calls take rows "0", "2" and "4" out of the combo, so the user can
            ' pick only from what is left.
            .RowRemove("0")
            .RowRemove("2")
            .RowRemove("4")
        End With
        ' Setting the default to 1 changes the text, which raises TextChanged and fills the name
        ' box.
        cmbiApp.Text = 1

        JS_PrintBar1.PrintEnable = True
    End Sub
    Private Sub cmbiApp_TextChanged(sender As Object, e As EventArgs) Handles cmbiApp.TextChanged
        txtiAppName.Text = cmbiApp.GetColumnValue("CodeName")
    End Sub
    Private Sub ClickPrint(sender As Object, e As EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not BefSave() Then Exit Sub
        ' The list is saved first because both copy procedures get the same SessionID it was saved
        ' under.
        If Not AP_SizeList.DataSave() Then Exit Sub
        ' An option value of 1 runs Copy1 (MM_spNorm_Size3); any other value runs Copy2.
        If CByte(optCopy.EditValue) = 1 Then
            If Copy1() Then DialogResult = DialogResult.OK
        Else
            If Copy2() Then DialogResult = DialogResult.OK
        End If


    End Sub
#Region "Core"
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()

        ' JS_ErrorValidate returns True when the combo fails the check, so True here stops the
        ' save.
        If JS_ErrorValidate(cmbiApp, "") Then Return False
        If AP_SizeList.IsErrorValidate Then Return False

        Return True
    End Function

    Public Function Copy1() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Size3"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", AP_SizeList.Listed.SessionID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@SizeID2", AP_SizeList.Text)
            .SqlParaAdd("@iApp", CByte(cmbiApp.Text))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
    ''' <summary>
    ''' Same parameters as Copy1; only the procedure name, MM_spNorm_Size2, differs.
    ''' </summary>
    Public Function Copy2() As Boolean
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "MM_spNorm_Size2"
            .SqlParaClear()
            .SqlParaAdd("@SessionID", AP_SizeList.Listed.SessionID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@SizeID2", AP_SizeList.Text)
            .SqlParaAdd("@iApp", CByte(cmbiApp.Text))
            .SqlParaAdd("@CreatorID", JS_LoginID)
            Return .ExecNonQuery
        End With
    End Function
#End Region
End Class
