''' <summary>
''' Edits one web-service connection record. Load fills ListBind through ApiLoad with an empty
''' BranchID, gives it to the action bar and binds six text boxes to its fields. Edit sets status 3
''' and focuses the tax code box. Save pushes pending input into ListBind, calls ApiSave and returns
''' status to 1 only on success. Undo reloads and sets status 1. The password box shows only at
''' status 3, and otherwise txtHide takes its place.
''' </summary>
Public Class EV_frmApiWS

    Private Property ApiWS As EV_clsApiWS

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApiWS = New EV_clsApiWS With {.BranchID = ""}
        ApiWS.ApiLoad()
        JS_ActionBar1.DataSource = ApiWS.ListBind

        iStatus = CByte(1)

        ' Bindings are added once, since binding Text on the same box twice throws.
        If txtBranchID.DataBindings.Count > 0 Then Return

        txtBranchID.DataBindings.Add(New Binding("Text", ApiWS.ListBind, "BranchID", True))

        txtApiID.DataBindings.Add(New Binding("Text", ApiWS.ListBind, "ApiID", True))
        txtUrlWS.DataBindings.Add(New Binding("Text", ApiWS.ListBind, "UrlWS", True))
        txtUserid.DataBindings.Add(New Binding("Text", ApiWS.ListBind, "Userid", True))
        txtUserpass.DataBindings.Add(New Binding("Text", ApiWS.ListBind, "Userpass", True))
        txtTaxcode.DataBindings.Add(New Binding("Text", ApiWS.ListBind, "Taxcode", True))

    End Sub

    Private Sub ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Moving focus ends the edit of the box being left; the tax code box, which Edit focuses,
        ' writes its own value. So the value being typed reaches ListBind before saving.
        txtTaxcode.Focus()
        txtTaxcode.DataBindings("Text").WriteValue()
        If ApiWS.ApiSave() Then iStatus = CByte(1)
    End Sub

    Private Sub ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ApiWS.ApiLoad()
        iStatus = CByte(1)
    End Sub

    Private Sub ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = CByte(3)
        txtTaxcode.Focus()
    End Sub

    Private Sub JS_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        ' Status 3 is the value ClickEdit sets.
        txtUserpass.Visible = iStatus = CByte(3)

        txtHide.Visible = Not txtUserpass.Visible
    End Sub


End Class
