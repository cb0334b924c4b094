' Edits the list of pivot grid field definitions stored for one PivotID. A nested helper class
' runs stored procedures through JS_SVR and loads the rows into a DataTable behind one shared
' BindingSource. That BindingSource feeds the tree list, the action bar and every edit control.
' Add, edit, save, delete and undo on the action bar change iStatus or write through the helper,
' and each successful write reloads the rows. The Auto button reads the columns of the attached
' pivot grid's table and sends one auto-save per column, with defaults picked from the column
' name.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Welvotro.CL.AP
Imports Welvotro.DM.AP
Imports Welvotro.Libs
Imports DevExpress.Utils
Imports Welvotro.CL.Base

Public Class AP_frmPivotGridEditor
    Inherits JS_Form
    ''' <summary>
    ''' The bindings point at DataBind rather than DataList, so when DataLoad swaps in a new table
    ''' every bound view follows without being rebound.
    ''' </summary>
    Private PivotEditor As New AP_clsPivotGridEditor
    ''' <summary>
    ''' The caller must set this before the form loads, because DataLoad copies it into the editor
    ''' to filter the rows it fetches.
    ''' </summary>
    Public Property PivotID As String
    ''' <summary>
    ''' This is optional; btnAuto returns without doing anything when it is Nothing.
    ''' </summary>
    Public Property PivotGrid As DevExpress.XtraPivotGrid.PivotGridControl
    Private Sub DataLoad()
        With PivotEditor
            .PivotID = PivotID
            .DataLoad()
        End With
        With TreeList1
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True
            ' A row nests under the row whose iRowID equals its own PivotID value.
            .KeyFieldName = "iRowID"
            .ParentFieldName = "PivotID"
            .DataSource = PivotEditor.DataBind
        End With
        ' These lookups need the returned table to contain FieldID and FieldName columns.
        TreeList1.Columns("FieldID").Width = 120
        TreeList1.Columns("FieldName").Width = 250
        ' The action bar shares the same BindingSource, so moving its Position changes the row
        ' that the edit controls show.
        JS_ActionBar1.DataSource = PivotEditor.DataBind
        ' After the load, iStatus becomes 1 when rows exist and 0 when the list is empty.
        TreeList1.ExpandAll()

        'Tình trạng
        iStatus = IIf(PivotEditor.DataCount > 0, 1, 0)
    End Sub
    ''' <summary>
    ''' Call this only once. Each call adds new Bindings, and a second binding to the same control
    ''' property raises an exception in WinForms.
    ''' </summary>
    Private Sub DataBind()
        'Mã định danh dòng
        nudiRowID.DataBindings.Add(New Binding("Value", PivotEditor.DataBind, "iRowID", True))
        'Mã trường dữ liệu
        txtFieldID.DataBindings.Add(New Binding("Text", PivotEditor.DataBind, "FieldID", True))
        'Tên trường dữ liệu
        txtFieldName.DataBindings.Add(New Binding("Text", PivotEditor.DataBind, "FieldName", True))
        'Định dạng
        txtFieldFormat.DataBindings.Add(New Binding("Text", PivotEditor.DataBind, "FieldFormat", True))
        'Kiểu dữ liệu
        nudFieldType.DataBindings.Add(New Binding("Value", PivotEditor.DataBind, "FieldType", True))
        'Độ rộng trường
        nudFieldWidth.DataBindings.Add(New Binding("Value", PivotEditor.DataBind, "FieldWidth", True))
        'Khu vực trên PivotGrid
        nudPivotArea.DataBindings.Add(New Binding("Value", PivotEditor.DataBind, "PivotArea", True))
        'Chỉ mục trên khu vực của PivotGrid
        nudPivotIndex.DataBindings.Add(New Binding("Value", PivotEditor.DataBind, "PivotIndex", True))
        'Trạng thái hiển thị trường dữ liệu trên PivotGrid
        chkIsVisible.DataBindings.Add(New Binding("Checked", PivotEditor.DataBind, "IsVisible", True))
    End Sub
    ''' <summary>
    ''' Or is used instead of OrElse so every validator runs and each empty required control gets
    ''' its own error marker. A True result from JS_ErrorValidate counts as an error.
    ''' </summary>
    Private Function BefSave() As Boolean
        JS_Common.JS_ErrorPro.Clear()
        Dim isError As Boolean = JS_ErrorValidate(txtFieldID, "")
        isError = isError Or JS_ErrorValidate(txtFieldName, "")
        isError = isError Or JS_ErrorValidate(nudFieldType, "")
        isError = isError Or JS_ErrorValidate(nudPivotIndex, "")

        If isError Then Return False
        Return True
    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Add, delete and edit are allowed only when JS_IsWelvotro is true.
        If MenuAllow Is Nothing Then MenuAllow = New JS_MenuAllow()
        MenuAllow.IsAdd = JS_IsWelvotro
        MenuAllow.IsDel = JS_IsWelvotro
        MenuAllow.IsEdit = JS_IsWelvotro
        ' DataLoad must come first so DataBind already points at a loaded table when the controls
        ' bind to it.
        DataLoad()
        DataBind()
        'nudPivotArea
        nudPivotIndex.MinValue = 0
        nudFieldType.MinValue = 0
        nudPivotArea.MinValue = 0
        nudPivotArea.MaxValue = 3
        'Ẩn rowID
        nudiRowID.Width = 0
        'Mã định danh Pivot
        txtPivotID.Text = PivotID
    End Sub

    ''' <summary>
    ''' A blank row is appended, and the position moves to that last row so the bound controls edit
    ''' it. For example, with 5 rows loaded the position becomes 5.
    ''' </summary>
    Private Sub JS_ActionBar1_ClickAdd(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickAdd
        iStatus = 2
        PivotEditor.DataList.Rows.Add()
        JS_ActionBar1.Position = PivotEditor.DataCount - 1
        txtFieldID.Focus()
        ' These defaults match the ones btnAuto gives a column that is not an amount or quantity:
        ' area 0, index 99, type 4.
        nudiRowID.Value = 0
        nudPivotIndex.Value = 99
        nudFieldType.Value = 4
        nudPivotArea.Value = 0
        chkIsVisible.Checked = False
    End Sub
    Private Sub JS_ActionBar1_ClickDel(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickDel
        With PivotEditor
            ' The iRowID of the current row comes from the hidden nudiRowID control. The rows are
            ' reloaded only when the delete succeeds.
            .iRowID = nudiRowID.Value
            If .DataDel Then DataLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickEdit(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickEdit
        iStatus = 3
        txtFieldID.Focus()
    End Sub
    Private Sub JS_ActionBar1_ClickSave(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave
        If Not BefSave() Then Exit Sub
        With PivotEditor
            ' Every field is copied from the controls into the editor before the single save call.
            .iRowID = nudiRowID.Value
            .PivotID = PivotID
            .FieldID = txtFieldID.Text
            .FieldName = txtFieldName.Text
            .FieldFormat = txtFieldFormat.Text
            ' FieldType, PivotArea and PivotIndex are Byte properties, so the implicit conversion
            ' accepts 0 to 255 and throws OverflowException above that.
            .FieldType = nudFieldType.Text
            .FieldWidth = nudFieldWidth.Value
            .PivotArea = nudPivotArea.Value
            .PivotIndex = nudPivotIndex.Value
            .IsVisible = chkIsVisible.Checked
            ' On failure nothing is reloaded, so the edited values stay in the controls.
            If .DataSave() Then DataLoad()
        End With
    End Sub
    Private Sub JS_ActionBar1_ClickUndo(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickUndo
        ' Reloading from the database discards unsaved edits, including a blank row added with
        ' Add.
        DataLoad()
    End Sub
    Private Sub JS_ActionBar1_StatusChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged
        ' The tree list can be used only while CanClose is true.
        TreeList1.Enabled = CanClose
    End Sub

    Private Sub btnAuto_Click(sender As Object, e As EventArgs) Handles btnAuto.Click
        If PivotGrid Is Nothing Then Return
        If PivotGrid.DataSource Is Nothing Then Return

        ' The source may be a DataTable, a DataView, or a BindingSource wrapping either one. A
        ' DataView contributes its whole underlying table. Any other source leaves dt as Nothing
        ' and the method returns.
        Dim dt As DataTable = Nothing

        ' Lấy DataTable từ PivotGrid.DataSource
        If TypeOf PivotGrid.DataSource Is DataTable Then
            dt = TryCast(PivotGrid.DataSource, DataTable)
        ElseIf TypeOf PivotGrid.DataSource Is DataView Then
            Dim dv As DataView = TryCast(PivotGrid.DataSource, DataView)
            dt = dv.Table
        ElseIf TypeOf PivotGrid.DataSource Is BindingSource Then
            Dim bs As BindingSource = TryCast(PivotGrid.DataSource, BindingSource)
            If TypeOf bs.DataSource Is DataTable Then
                dt = TryCast(bs.DataSource, DataTable)
            ElseIf TypeOf bs.DataSource Is DataView Then
                Dim dv As DataView = TryCast(bs.DataSource, DataView)
                dt = dv.Table
            End If
        End If

        If dt Is Nothing Then Return

        For Each col As DataColumn In dt.Columns
            ' The matches are case-sensitive substring tests, so "qty" or "rowid" would not match.
            If col.ColumnName.Contains("RowID") Then Continue For
            If col.ColumnName.Contains("View") Then Continue For
            With PivotEditor
                .PivotID = PivotID
                .FieldID = col.ColumnName
                .FieldName = col.ColumnName
                .FieldWidth = 100
                ' The first matching branch wins. For example, "BaseQtyAmt" gets format "Q", not
                ' "B". "OrglAmt" gets "O", type 2, area 3. "CustName" falls through to type 4,
                ' area 0.
                If col.ColumnName.Contains("Qty") Then
                    .FieldFormat = "Q"
                    .FieldType = 2
                    .PivotArea = 3
                    .PivotIndex = 99
                ElseIf col.ColumnName.Contains("Base") AndAlso col.ColumnName.Contains("Amt") Then
                    .FieldFormat = "B"
                    .FieldType = 2
                    .PivotArea = 3
                    .PivotIndex = 99
                ElseIf col.ColumnName.Contains("Orgl") AndAlso col.ColumnName.Contains("Amt") Then
                    .FieldFormat = "O"
                    .FieldType = 2
                    .PivotArea = 3
                    .PivotIndex = 99
                Else
                    .FieldFormat = ""
                    .FieldType = 4
                    .PivotArea = 0
                    .PivotIndex = 99
                End If
                ' AutoSave sends no iRowID or IsVisible, and its result is ignored. One call is
                ' made per column.
                .AutoSave()
            End With
        Next
        ' A single reload after the loop shows all the inserted fields.
        DataLoad()
    End Sub


    ''' <summary>
    ''' Each method reuses the shared JS_SVR command and clears its parameters first, so values from
    ''' the previous call are not sent again.
    ''' </summary>
    Private Class AP_clsPivotGridEditor
        ''' <summary>
        ''' DataLoad replaces this table each time, while DataBind stays the same object.
        ''' </summary>
        Property DataList As New DataTable
        Property DataBind As New BindingSource

        Property iRowID As Integer
        Property PivotID As String
        Property FieldID As String
        Property FieldName As String
        Property FieldType As Byte
        Property FieldFormat As String
        Property FieldWidth As Integer
        Property PivotArea As Byte
        Property PivotIndex As Byte
        Property IsVisible As Boolean

        ''' <summary>
        ''' This reads only the rows for the current PivotID and rebinds DataBind to the new table.
        ''' </summary>
        Public Sub DataLoad()
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spPivotGrid_Get"
                .SqlParaClear()
                .SqlParaAdd("@PivotID", PivotID)
                DataList = .ReturnDataTable
                DataBind.DataSource = DataList
            End With
        End Sub
        Public Function DataDel() As Boolean
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spPivotGrid_Del"
                .SqlParaClear()
                .SqlParaAdd("@iRowID", iRowID)
                Return .ExecNonTrans
            End With

        End Function
        ''' <summary>
        ''' All ten properties are sent, including iRowID and IsVisible.
        ''' </summary>
        Public Function DataSave() As Boolean
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spPivotGrid_Save"
                .SqlParaClear()
                .SqlParaAdd("@iRowID", iRowID)
                .SqlParaAdd("@PivotID", PivotID)
                .SqlParaAdd("@FieldID", FieldID)
                .SqlParaAdd("@FieldName", FieldName)
                .SqlParaAdd("@FieldType", FieldType)
                .SqlParaAdd("@FieldFormat", FieldFormat)
                .SqlParaAdd("@FieldWidth", FieldWidth)
                .SqlParaAdd("@PivotArea", PivotArea)
                .SqlParaAdd("@PivotIndex", PivotIndex)
                .SqlParaAdd("@IsVisible", IsVisible)
                Return .ExecNonTrans
            End With
        End Function
        ''' <summary>
        ''' Unlike DataSave, this sends no iRowID and no IsVisible.
        ''' </summary>
        Public Function AutoSave() As Boolean
            With JS_SVR
                .SqlCmdType = CommandType.StoredProcedure
                .SqlText = "AP_spPivotGrid_Auto"
                .SqlParaClear()
                .SqlParaAdd("@PivotID", PivotID)
                .SqlParaAdd("@FieldID", FieldID)
                .SqlParaAdd("@FieldName", FieldName)
                .SqlParaAdd("@FieldType", FieldType)
                .SqlParaAdd("@FieldFormat", FieldFormat)
                .SqlParaAdd("@FieldWidth", FieldWidth)
                .SqlParaAdd("@PivotArea", PivotArea)
                .SqlParaAdd("@PivotIndex", PivotIndex)
                Return .ExecNonTrans
            End With
        End Function
        ''' <summary>
        ''' This returns 0 when no table has been loaded.
        ''' </summary>
        Public Function DataCount() As Integer
            If DataList Is Nothing Then Return 0
            Return DataList.Rows.Count
        End Function
    End Class
End Class
