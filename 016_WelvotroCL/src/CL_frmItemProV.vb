' Edit form for one item property value: on load it binds text boxes to the list's header and
' detail rows, and Save writes and saves the detail, closing with OK only on success.
Imports DevExpress.XtraEditors

Public Class CL_frmItemProV
    Private _List As CL_clsItemPro
    Public Property List As CL_clsItemPro
        Get
            Return _List
        End Get
        Set(value As CL_clsItemPro)
            _List = value
        End Set
    End Property

    Private Sub Bind()
        ' List must be set before the form loads, because Bind reads its binding sources.
        txtProperName.DataBindings.Add(New Binding("Text", List.ListBind, "ProperName1", True))

        txtCodeID.DataBindings.Add(New Binding("Text", List.DetailBind, "CodeID", True))
        txtValueID.DataBindings.Add(New Binding("Text", List.DetailBind, "ValueID", True))
        txtValueName1.DataBindings.Add(New Binding("Text", List.DetailBind, "ValueName1", True))
        txtValueName2.DataBindings.Add(New Binding("Text", List.DetailBind, "ValueName2", True))

    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        ' Luu du lieu
        List.DetailWrite()
        ' If the save fails, DialogResult stays unset, so the modal form remains open for
        ' correction.
        If List.DetailSave() = True Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Bind()
    End Sub
End Class
