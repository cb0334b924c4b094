' Lists job titles in one grid and, in a second grid, the detail rows for the job title shown in
' txtJobTitleID, with all data held by one HT_clsSeniorDay instance. On load the form sets both
' grid layouts, fills the list, then binds the text box to the list's current row, so moving the
' row changes the text and reloads the detail. Add fills the detail with default rows, Edit
' unlocks it, Save deletes and rewrites the detail for the current job title, and Undo reloads it
' and returns to view mode.
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Public Class HT_frmSeniorDay
    Inherits JS_Form
#Region " Property Mapping Data, Bind "
    Private _List As HT_clsSeniorDay
    Sub New()
        MyBase.New()
        ' List is set before InitializeComponent, so it already exists if a handler that uses it
        ' runs during setup.
        List = New HT_clsSeniorDay()
        InitializeComponent()
    End Sub

    Private Property List() As HT_clsSeniorDay
        Get
            Return _List
        End Get
        Set(ByVal Value As HT_clsSeniorDay)
            _List = Value
        End Set
    End Property
#End Region

#Region " Common Block "
    Private Sub GridView()
        Dim o As New JS_GridLayout
        With o
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()
        End With

        o = New JS_GridLayout
        With o
            ' The "D" suffix gives the detail grid its own layout ID, apart from the list grid's.
            .GridID = MenuAllow.MenuID & "D"
            .GridView = dgvDetail
            .Layout()
        End With
    End Sub

    Private Sub ListLoad()
        List.ListLoad()
        ' The list grid and the action bar share one ListBind, so both follow the same current
        ' row.
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
    End Sub
    Private Sub ListBind()
        ' As the current ListBind row changes, this binding changes Text, which raises
        ' txtJobTitleID_TextChanged and reloads the detail.
        txtJobTitleID.DataBindings.Add(New Binding("Text", List.ListBind, "JobTitleID", True))
    End Sub

    Private Sub LockEdit()
        ' View enables Edit and disables Add; Edit does the reverse, so Add is only available
        ' while editing. Any other status leaves both flags as they were.
        Select Case iStatus
            Case JS_CommonFunctions.ENUM_STATUS.View : JS_ActionBar1.EditEnable = True : JS_ActionBar1.AddEnable = False 'View
            Case JS_CommonFunctions.ENUM_STATUS.Edit : JS_ActionBar1.EditEnable = False : JS_ActionBar1.AddEnable = True 'Edit
        End Select
    End Sub

    ''' <summary>
    ''' Returns True in every case, so the check in ClickSave never stops the save.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Return True
    End Function

    Private Sub DetailLoad(ByVal _JobTitleID As String)
        List.DetailLoad(_JobTitleID)
        dgcDetail.DataSource = List.DetailData
    End Sub
#End Region

#Region " Form block "
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridView()
        ListLoad()
        ListBind()
    End Sub
    Private Sub dgvList_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DataSourceChanged
        iStatus = JS_CommonFunctions.ENUM_STATUS.View
        LockEdit()
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(ByVal sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        List.DefaultLoad(txtJobTitleID.Text)
        dgcDetail.DataSource = List.DetailData
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = JS_CommonFunctions.ENUM_STATUS.Edit
        LockEdit()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With List
            ' Pending edits are committed first; the detail is saved only if the delete succeeded,
            ' and the form returns to view mode only if both succeeded, otherwise it stays in
            ' Edit.
            .ListBind.EndEdit()
            If .DetailDel(txtJobTitleID.Text) Then
                If .DetailSave(txtJobTitleID.Text) Then
                    iStatus = JS_CommonFunctions.ENUM_STATUS.View
                    LockEdit()
                End If
            End If
        End With
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        iStatus = JS_CommonFunctions.ENUM_STATUS.View
        ' Reloading from List discards unsaved changes in the detail grid.
        DetailLoad(txtJobTitleID.Text)
        LockEdit()
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        JS_Common.JS_ErrorPro.Clear()
        dgcList.Enabled = CanClose
        With dgvDetail
            ' The detail grid is writable only while iStatus is above View in the enum order;
            ' filter and sorting are cleared on each status change.
            .OptionsBehavior.ReadOnly = IIf(iStatus > JS_CommonFunctions.ENUM_STATUS.View, False, True)
            .OptionsView.ShowAutoFilterRow = True

            .OptionsCustomization.AllowSort = CanClose

            .OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
            .ActiveFilter.Clear()
            .ClearSorting()
        End With
    End Sub


#End Region

    Private Sub txtJobTitleID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJobTitleID.TextChanged
        DetailLoad(txtJobTitleID.Text)
    End Sub
End Class
