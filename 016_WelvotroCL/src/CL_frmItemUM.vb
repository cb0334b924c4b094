' Maintains a list of units of measure, shown in a grid with edit fields for the current row. On
' load the grid layout is applied, the find bar runs its first search, and the results are bound
' to one binding source shared by the grid, the action bar and the edit controls. iStatus tracks
' the mode: 0 when there are no rows, 1 when rows are shown, 2 after add or copy, and 3 after
' edit. Saves go through BefSave before List.ListSave.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.Libs
Imports System.Windows.Forms

Public Class CL_frmItemUM


#Region "Declare"
    ''' <summary>
    ''' List is created before InitializeComponent so that it already exists if a handler that reads
    ''' it fires during initialization.
    ''' </summary>
    Public Sub New()
        List = New CL_clsItemUM()
        InitializeComponent()
    End Sub
    Private Property List As CL_clsItemUM
#End Region
#Region "Grid Layout"
    Private Sub GridList()
        Dim _Grid As New JS_GridLayout()
        With _Grid
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .GridLayout()
        End With
    End Sub
#End Region
#Region "Data"
    ''' <summary>
    ''' The grid and the action bar get the same ListBind, so moving between rows in the grid also
    ''' moves the bound edit fields.
    ''' </summary>
    Private Sub DataFind(ByVal _Where As String)
        List.ListLoad(_Where)
        dgcList.DataSource = List.ListBind
        JS_ActionBar1.DataSource = List.ListBind
        dgvList.BestFitColumns()
    End Sub

    Private Sub DataBind()
        With JS_FindBar1
            .DockPanel = DockPanel1
            .Excel = MenuAllow.MenuID & ".xlsx"
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
        ' If the first search finds rows, the dock panel auto-hides to give room to the grid; if
        ' it finds nothing, the panel stays visible so the user can search again.
        If dgvList.RowCount > 0 Then
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Else
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
        End If
        ' These bindings are added once, on load; binding the same control property a second time
        ' makes WinForms throw.
        txtUMID.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "UMID", True))
        txtUMName1.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "UMName1", True))
        txtUMName2.DataBindings.Add(New System.Windows.Forms.Binding("Text", List.ListBind, "UMName2", True))
        chkIsKg.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsKg", True))
        chkIsLocked.DataBindings.Add(New System.Windows.Forms.Binding("Checked", List.ListBind, "IsLocked", True))
    End Sub
    ''' <summary>
    ''' ListWrite runs first so that values typed into the controls reach the data before validation
    ''' and the duplicate check. Or, rather than OrElse, runs both checks, so both empty fields get
    ''' an error icon.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_ErrorPro.Clear()
        Dim _Err As Boolean
        List.ListWrite()
        List.iSave = iStatus
        _Err = JS_ErrorValidate(txtUMID, "") Or JS_ErrorValidate(txtUMName1, "")
        If _Err = True Then Return False
        If List.ListExists Then
            JS_ErrorPro.SetIconAlignment(txtUMID, ErrorIconAlignment.MiddleLeft)
            JS_ErrorPro.SetError(txtUMID, "Mã Đơn vị tính bị trùng.")
            Return False
        End If
        Return True
    End Function
#End Region
#Region "Event"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridList()
        DataBind()
        JS_ActionBar1.MenuItemAdd("btnAdd", "mnuCopy", "Sao chép (Ctrl+N)", "Copy", My.Resources.Notes2)
    End Sub

    Private Sub dgvView_DataSourceChanged(sender As Object, e As EventArgs) Handles dgvList.DataSourceChanged
        ' Resets the mode to 0 or 1 whenever the grid gets a new data source.
        iStatus = IIf(List.ListCount > 0, 1, 0)
    End Sub

    Private Sub JS_FindBar1_FindClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.FindClick
        DataFind(JS_FindBar1.Where)
    End Sub

    Private Sub JS_FindBar1_MenuItemClick(sender As Object, e As EventArgs) Handles JS_FindBar1.MenuItemClick
        Select Case sender.Tag
            Case "Excel"
                List.ListImp()
                dgcList.DataSource = List.ListBind
                JS_ActionBar1.DataSource = List.ListBind
        End Select


    End Sub

    ''' <summary>
    ''' Hands the current UMID back through MenuAllow.EntryID and closes the dialog with OK.
    ''' </summary>
    Private Sub JS_FindBar1_SelectedClick(Sender As Object, e As EventArgs) Handles JS_FindBar1.SelectedClick
        MenuAllow.EntryID = txtUMID.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub JS_ActionBar1_ClickAdd(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickAdd
        ' The filter is turned off so that the new row cannot be hidden by it.
        dgvList.ActiveFilterEnabled = False
        List.ListAdd()
        iStatus = 2
        txtUMID.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickDel(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickDel
        ' AcceptChanges removes the pending delete from the data. For example, with 5 rows,
        ' deleting position 4 leaves a count of 4; since 4 < 4 is false, the cursor moves to the
        ' last row, position 3.
        If List.ListDel() = True Then
            Me.List.ListBind.RemoveAt(JS_ActionBar1.PositionOld)
            List.ListData.AcceptChanges()
            iStatus = IIf(List.ListCount > 0, 1, 0)
            If Me.JS_ActionBar1.PositionOld < List.ListBind.Count Then
                List.ListBind.Position = Me.JS_ActionBar1.PositionOld
            Else
                List.ListBind.MoveLast()
            End If
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtUMName1.Focus()
    End Sub

    Private Sub JS_ActionBar1_ClickPrint(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickPrint
        List.ListPrint()
    End Sub

    Private Sub JS_ActionBar1_ClickSave(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickSave
        If BefSave() = True Then
            With List
                If .ListSave = True Then iStatus = 1
            End With
        End If
    End Sub

    Private Sub JS_ActionBar1_ClickUndo(Sender As Object, e As EventArgs) Handles JS_ActionBar1.ClickUndo
        ' In mode 2 the added row is removed. In mode 3, RejectChanges reverts every pending
        ' change in ListData, not only the current row. The cursor then goes back to where it was
        ' before the action.
        Select Case iStatus
            Case 2
                List.ListBind.RemoveAt(JS_ActionBar1.Position)
                List.ListData.AcceptChanges()
                If List.ListCount < 1 Then
                    iStatus = 0
                Else
                    iStatus = 1
                End If
            Case 3
                List.ListData.RejectChanges()
                iStatus = 1
        End Select
        If List.ListBind.Position <> JS_ActionBar1.PositionOld Then
            List.ListBind.Position = JS_ActionBar1.PositionOld
        End If
    End Sub

    Private Sub JS_ActionBar1_StatusChanged(Sender As Object, e As EventArgs) Handles JS_ActionBar1.StatusChanged
        dgcList.Enabled = CanClose
        ' The filter stays active only in modes 0 and 1. The ID field is locked while editing.
        dgvList.ActiveFilterEnabled = iStatus <= 1
        JS_FindBar1.Enabled = CanClose
        If iStatus = 3 Then txtUMID.Enabled = False
    End Sub

    Private Sub JS_ActionBar1_MenuClick(Sender As Object, e As EventArgs) Handles JS_ActionBar1.MenuClick
        Select Case Sender.Tag
            Case "Copy"
                Copy()
        End Select
    End Sub

    Private Sub JS_ActionBar1_ControlShortcut(sender As Object, e As KeyEventArgs) Handles JS_ActionBar1.ControlShortcut
        If e.KeyCode = Keys.N Then
            Copy()
        End If
    End Sub
    Private Sub Copy()
        ' This check means the Ctrl+N shortcut also respects the action bar's add permission.
        If JS_ActionBar1.AddEnable = False Then Exit Sub
        iStatus = 2
        List.ListCopy()
        txtUMID.Focus()
    End Sub
#End Region
End Class
