''' <summary>
''' Edits the columns of one combo (ComboID): field, caption, width, order, type and format, kept
''' by AP_spCombo_Get/Save/Del through AP_clsComboEditor. Opened with F6 on a combo.
''' </summary>
Public Class AP_ComboEditor
    Private Property List As New AP_clsComboEditor
    Public Property ComboID As String = ""
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub DataLoad()
        List.ComboID = ComboID
        List.DataLoad()
        dgcList.DataSource = List.DataBind
        JS_ActionBar1.DataSource = List.DataBind
        iStatus = CByte(IIf(List.DataCount > 0, 1, 0))
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MenuAllow.IsAdd = JS_IsWelvotro : MenuAllow.IsEdit = JS_IsWelvotro : MenuAllow.IsDel = JS_IsWelvotro
        Text = "Combo: " & ComboID
        DataLoad()
    End Sub
    Private Sub Me_StatusChanged(sender As Object, e As EventArgs) Handles Me.StatusChanged
        dgvList.OptionsBehavior.Editable = iStatus >= 2
    End Sub
    Private Sub JS_ActionBar1_ClickAdd(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        List.DataBind.AddNew()
        iStatus = 2
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickDel(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        Dim r As DataRow = dgvList.GetFocusedDataRow
        If r Is Nothing Then Exit Sub
        List.ColField = CStr(r("ColField"))
        If List.DataDel() Then DataLoad()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        dgvList.CloseEditor() : List.DataBind.EndEdit()
        For Each r As DataRow In List.DataList.Rows
            If r.RowState = DataRowState.Unchanged OrElse r.RowState = DataRowState.Deleted Then Continue For
            If JS_IsNull(r("ColField"), "").Equals("") Then Continue For
            With List
                .ColField = CStr(r("ColField")) : .ColCaption = JS_IsNull(r("ColCaption"), "")
                .ColWidth = CInt(JS_IsNull(r("ColWidth"), 0)) : .ColIndex = CInt(JS_IsNull(r("ColIndex"), 0))
                .ColType = CInt(JS_IsNull(r("ColType"), 0)) : .ColFormat = JS_IsNull(r("ColFormat"), "")
                If Not .DataSave() Then Exit Sub
            End With
        Next
        DataLoad()
    End Sub
End Class
