' Edits a list of content rows held by one AP_clsContent instance. On load the form lays out the
' grid, fills the list and binds the editor controls to the same ListBind source that the grid and
' action bar use, so moving to another row updates all editors together. Action bar events add,
' edit, delete, save or undo through Content, and each successful change calls DataLoad again. The
' iStatus value set in these handlers decides which controls StatusChanged enables.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls

Public Class AP_frmContent
    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Created with the form, so DataLoad and DataBind always have an instance, and it owns the
    ''' list shared by grid and editors.
    ''' </summary>
    Public Property Content As AP_clsContent = New AP_clsContent
    Private Sub GridView()
        Dim objGridLayout As Libs.JS_GridLayout = New JS_GridLayout
        With objGridLayout
            .GridID = "Content"
            .GridView = dgvList
            .Layout()
        End With
        objGridLayout = Nothing
    End Sub

    Private Sub DataLoad()
        Content.ListLoad()
        dgcList.DataSource = Content.ListBind
        JS_ActionBar1.DataSource = Content.ListBind

        ' With rows the status is 1, otherwise 0; for example 3 rows gives 1.
        iStatus = IIf(Content.ListCount > 0, 1, 0)
    End Sub
    Private Sub DataBind()
        txtDocID.Text = Content.DocID
        ' DataBind must run only once, because adding a second binding to the same control
        ' property raises an exception.
        txtRemark.DataBindings.Add("Text", Content.ListBind, "Remark", True)
        chkIsDefault.DataBindings.Add("Checked", Content.ListBind, "IsDefault", True)

        nudiRowID.DataBindings.Add("Value", Content.ListBind, "iRowID", True)

        txtMsgTitle.DataBindings.Add("Text", Content.ListBind, "MsgTitle", True)
        txtMsgText.DataBindings.Add("Text", Content.ListBind, "MsgText", True)
        nudiPosition.DataBindings.Add("Value", Content.ListBind, "iPosition", True)
        nudiRow.DataBindings.Add("Value", Content.ListBind, "iRow", True)

    End Sub
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        ' Runs before the field checks, so it happens even when validation then fails.
        Content.ListWrite()
        ' Or, unlike OrElse, evaluates all three calls, so every validator runs rather than
        ' stopping at the first failure.
        If JS_ErrorValidate(txtRemark, "") Or JS_ErrorValidate(txtMsgTitle, "") Or JS_ErrorValidate(txtMsgText, "") Then Return False

        Return True
    End Function
    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        Content.ListAdd()
        iStatus = 2
        txtRemark.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtMsgTitle.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        If Content.ListDel() Then
            DataLoad()
        End If
    End Sub
    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Return
        With Content
            If .ListSave() Then
                DataLoad()
            End If
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_ActionBar1.PrintEnable = JS_ActionBar1.SaveEnable
        ' Enabled only in status 1, which DataLoad sets when rows exist; add (2) and edit (3)
        ' disable it.
        btnSave.Enabled = iStatus = 1
        btnGet.Enabled = CanClose
        txtMsgText.Enabled = Not CanClose
        dgcList.Enabled = CanClose
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView()
        DataLoad()
        DataBind()
        ' Zero width keeps the row id bound while hiding it.
        nudiRowID.Width = 0
    End Sub
    Private Sub btnGet_Click(sender As Object, e As EventArgs) Handles btnGet.Click
        Using oFrm As AP_frmContentGet = New AP_frmContentGet
        With oFrm
            .TransID = Content.TransID
            .MRowID2 = Content.MRowID

            ' Only an OK result reloads the list; cancelling leaves it untouched.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                DataLoad()
            End If
        End With
        End Using
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The reload and alert happen only when DefaultSet returns True.
        If Content.DefaultSet Then
            DataLoad()
            JS_ShowAlert(Me, "Saved success", "Thông báo . . .")
        End If
    End Sub
End Class
