' Dialog for choosing a machine category, model and machine, each picker filtered to unlocked
' entries. Load configures the three pickers from ParaFR; the print-bar click checks each in
' order, copies their text back into ParaFR and returns OK.
Imports Welvotro.Libs

Public Class EM_frmMachineGet
    Inherits JS_Form

    Public Property ParaFR As New JS_ParaFR

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With AP_MacCate
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EMC"
            .Listed.FilterID = "EMC"
            .Listed.Except = "(IsLocked=0) AND (IsMaint=1)"
        End With
        With AP_Model
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EML"
            .Listed.FilterID = "EML"
            .Listed.Except = "((M.IsLocked=0) AND (C.IsMaint=1))"
        End With
        With AP_Machine
            .Listed.SessionID = ParaFR.SessionID
            .Listed.MenuID = MenuAllow.MenuID
            .Listed.ListID = "EEL"
            .Listed.FilterID = "EEL"
            ' Single quotes in DepartID are doubled so the value stays one SQL string literal
            ' inside the filter.
            .Listed.Except = "((IsLocked=0) AND (DepartID='" & Replace(ParaFR.DepartID, "'", "''") & "'))"
        End With
    End Sub
    Private Sub JS_PrintBar1_ClickPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_PrintBar1.ClickPrint
        If Not AP_MacCate.DataSave() Then Return
        If Not AP_Model.DataSave() Then Return
        If Not AP_Machine.DataSave() Then Return

        With ParaFR
            .ProductID = AP_MacCate.Text
            .ItemGrpID = AP_Model.Text
            .ItemID = AP_Machine.Text
        End With

        ' Setting DialogResult to OK closes the form when shown modally; any failed DataSave above
        ' returns first and leaves the dialog open.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
