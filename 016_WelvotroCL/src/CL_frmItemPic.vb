' Manages the pictures of one item: a grid and action bar share List.ListBind, while a color combo
' and picture box edit the current row. On load, DataLoad fills the list for ItemID before Bind
' attaches the controls to that same source. The action bar's add, edit, undo, save and delete
' handlers set iStatus or reload, and the StatusChanged handler maps iStatus to which tab is
' shown.
Option Compare Text
Public Class CL_frmItemPic : Inherits Libs.JS_Form

    Public Property ItemID As String

    Public Property List As CL_clsItemPic = New CL_clsItemPic

    Private _Browsed As Image

#Region "PRIVATE"
    'List
    Private Sub DataLoad()
        List.ItemID = ItemID
        List.ListLoad()

        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind

        ' A non-empty list gives status 1 and an empty one gives 0; both show the list tab.
        Me.iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub Bind()
        Dim _Cls As CL_cmbItemColor = New CL_cmbItemColor
        With _Cls
            .Combo = cmbColorID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        ' Binds after the combo is filled, so ColorID text can match a loaded entry.
        cmbColorID.DataBindings.Add(New Binding("Text", List.ListBind, "ColorID", True))

        picColor.DataBindings.Add(New Binding("Image", List.ListBind, "Picture", True))

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        DataLoad()
        Bind()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim _Open = New OpenFileDialog
        With _Open
            .Title = "Chọn hình sản phẩm"
            .Filter = "Image Files(*.JPG;*.PNG)|*.JPG;*.PNG"
            .Multiselect = False

            If .ShowDialog = DialogResult.OK Then
                If .FileName <> "" Then
                    Dim _Old As Image = picColor.Image
                    ' The whole file is read into memory first, so the file is closed once
                    ' ReadAllBytes returns.
                    picColor.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(.FileName)))
                    ' Only an image browsed earlier here is disposed, never one supplied through
                    ' the data binding.
                    If _Old IsNot Nothing AndAlso _Old Is _Browsed Then _Old.Dispose()
                    _Browsed = picColor.Image
                End If
            End If
        End With
    End Sub

#End Region

#Region "StatusBar"
    Private Sub JS_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        btnBrowse.Enabled = Not Me.CanClose

        ' Status 2 (add) or 3 (edit) swaps to the second tab.
        XtraTabPage1.PageVisible = iStatus <= 1
        XtraTabPage2.PageVisible = iStatus > 1
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.ListAdd()
        iStatus = 2
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If picColor.Image Is Nothing Then
            Exit Sub
        End If

        ' The list reloads only after a successful save; on failure the edits stay on screen.
        If List.ListSave(picColor.Image) Then
            DataLoad()
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If List.ListDel Then
            DataLoad()
        End If
    End Sub
#End Region

End Class
