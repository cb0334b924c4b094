' Lets the user pick a different customer or vendor for a transaction and sends that choice to the
' database. The caller sets TransID, TransName, MRowID, ObjectID1 and iObject before showing the
' form. Load fills the lookup and preselects ObjectID1. Save validates the choice and calls
' AP_spReObject, and only a successful call sets DialogResult to OK.
Imports Welvotro.Libs

Public Class AP_frmReObject
    Public Property TransID As String = ""
    Public Property TransName As String
    Public Property MRowID As String
    Public Property ObjectID1 As String
    Public Property ObjectID2 As String
    Public Property iObject As Byte = 1

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim objectID As New CL.CL_slkObjectList
        With objectID
            .Search = slkObjectID2
            ' Equals is case-sensitive, so any other TransID, including the empty default, lists
            ' vendors.
            If TransID.Equals("SO") Then
                .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsCustomer") Select row), JS_Common.JS_dtObject))
            Else
                .DataSet(JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row), JS_Common.JS_dtObject))
            End If
        End With

        iStatus = 3
        grbCL.Text = "Nghiệp vụ: " & TransName
        txtObjectID1.Text = ObjectID1
        ' The lookup starts on the current object, so saving without a change sends ObjectID2
        ' equal to ObjectID1.
        slkObjectID2.Text = ObjectID1

        JS_ActionBar1.SaveEnable = True
        JS_ActionBar1.CloseEnable = True
        slkObjectID2.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        JS_ActionBar1.SaveEnable = True
        ' ObjectID2 is set before validation, so it holds the typed value even when validation
        ' stops the save.
        ObjectID2 = slkObjectID2.Text

        Call JS_Common.JS_ErrorPro.Clear()
        If JS_Funs.JS_ErrorValidate(slkObjectID2, "") Then Exit Sub

        If RunSP() Then DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Function RunSP() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spReObject"
            .SqlParaClear()
            .SqlParaAdd("@TransID", TransID)
            .SqlParaAdd("@MRowID", MRowID)
            .SqlParaAdd("@ObjectID1", ObjectID1)
            .SqlParaAdd("@ObjectID2", ObjectID2)
            .SqlParaAdd("@iObject", iObject)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)
            ' If ExecNonTrans returns False, DialogResult stays unset and the form stays open.
            Return .ExecNonTrans
        End With
    End Function
End Class
