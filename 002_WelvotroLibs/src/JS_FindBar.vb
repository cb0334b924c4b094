' Provides a search-condition bar. A grid lists the search fields configured for the current
' FindID, and on each row the user picks a function and a value. Find turns the filled rows into
' an SQL WHERE string, stores it in Where and raises FindClick so the host can run its query.
' FindLoad must run first: it builds the menus, grid layout and function lookup, loads the fields
' and applies FindDefault. IsNewKeyword is shared by the load methods and CellValueChanged, so
' that the first user edit after a load blanks the default values. With Option Compare Text,
' string Select Case matches ignore case.
Option Compare Text

#Region " IMPORTS "

Imports System.Data
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Linq

#End Region

Public Class JS_FindBar

#Region " 1. VARIABLES "

    ''' <summary>
    ''' Holds the JS_dtFindBar rows for FindID and is the grid's data source. FieldLoad replaces it,
    ''' which discards every value typed into the grid.
    ''' </summary>
    Private Property FieldList As DataTable = New DataTable
    ''' <summary>
    ''' One shared editor per DataType, handed out by dgvList_CustomRowCellEdit rather than created
    ''' for each cell.
    ''' </summary>
    Private Property ItemDateEdit As RepositoryItemDateEdit = New RepositoryItemDateEdit
    Private Property ItemCalcEdit As RepositoryItemCalcEdit = New RepositoryItemCalcEdit
    Private Property ItemCheckEdit As RepositoryItemCheckEdit = New RepositoryItemCheckEdit
    Private Property ItemTextEdit As RepositoryItemTextEdit = New RepositoryItemTextEdit

    ''' <summary>
    ''' Set in Me_Load only when the parent form is a JS_Form, so the F6/F7/F8 keys work only on
    ''' such forms.
    ''' </summary>
    Private Property PaForm As JS_Form

    ''' <summary>
    ''' While True, the next user edit runs ClearDefault. Load code sets it False so that its own
    ''' writes are not taken as user input.
    ''' </summary>
    Private Property IsNewKeyword As Boolean = True

#End Region

#Region " 1. PROPERTIES "

    ''' <summary>
    ''' Conditions written into the grid by AddDefault after each load. FindDefaultAdd filters out
    ''' entries without a DataField.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property FindDefault As List(Of JS_Find) = New List(Of JS_Find)

    ''' <summary>
    ''' Selects which JS_dtFindBar rows make up the grid. FindLoad sets it.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property FindID As String = ""
    ''' <summary>
    ''' When not empty, shows the Excel import menu item and is passed to AP_ImportExcel.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Excel As String = ""
    ''' <summary>
    ''' Output of GetWhere: either empty or starting with " WHERE ". Hosts read it in their
    ''' FindClick handler.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Where As String = ""
    ''' <summary>
    ''' Extra clause that GetWhere ANDs after the grid conditions, or uses alone when no row
    ''' contributes.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Except As String = ""
    ''' <summary>
    ''' When True, Find stops before FindClick if GetWhere found no real value.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsLockNoneFind As Boolean = False
    ''' <summary>
    ''' Computed by GetWhere and read only by Find.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private Property IsNoneFindValue As Boolean = False
    ''' <summary>
    ''' Shown by F6 before the grid gets focus.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DockPanel As DevExpress.XtraBars.Docking.DockPanel
    ''' <summary>
    ''' Writes to the same label Find uses for its warning. Find clears that label on success.
    ''' </summary>
    Public Sub Msg(_Msg As String)
        lblMsg.Text = _Msg
    End Sub

    ''' <summary>
    ''' Nut Selected co Visible hay ko
    ''' Default: False
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SelectedVisible As Boolean
        Set(value As Boolean)
            ' IniMenu overwrites this with the host form's Modal state when a form exists, so a
            ' value set before FindLoad may not last. F7 also checks this visibility.
            btnSelected.Visible = value
        End Set
        Get
            Return btnSelected.Visible
        End Get
    End Property

    ''' <summary>
    ''' Chuyen ky he tim san file cau hinh
    ''' sang giao dien rieng
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsCustomImp As Boolean = False

    ''' <summary>
    ''' Cho phep Update data theo file Excel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsExcelUpdate As Boolean = False

#End Region

#Region " 1. EVENTS "

    Public Delegate Sub OnBefFindClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnFindClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub OnSelectedClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Event BefFindClick As OnBefFindClick
    Public Event FindClick As OnFindClick
    Public Event SelectedClick As OnSelectedClick
    Public Event MenuItemClick As OnMenuItemClick

#End Region

#Region " 3. METHODS "

    ''' <summary>
    ''' Every menu item's Tag is the key the MenuItemClick handlers switch on. btnFind's menu is
    ''' rebuilt; btnTool's items are added.
    ''' </summary>
    Private Sub IniMenu()
        ' Normalised to "" so the Excel.Equals calls below do not run on Nothing.
        If Excel Is Nothing Then Excel = ""
        'btnFind
        btnFind.MenuItemClear()
        btnFind.MenuItemAdd("btnDefault", "Tìm theo điều kiện mặc định.", "Default", My.Resources.ClearFillter, False)
        btnFind.MenuItemAdd("btnClear", "Xóa tất cả điều kiện tìm", "Clear", My.Resources.ClearFillter, False)
        btnFind.MenuItemAdd("btnSQL", "Hiển thị điều kiện tìm", "SQL", My.Resources.information, False)

        'btnTool
        btnTool.MenuItemAdd("btnEdit", "Hiệu chỉnh Điều kiện tìm", "Edit", My.Resources.Notes2, False)
        btnTool.MenuItemAdd("btnExcel", "Thêm dữ liệu từ Excel", "Excel", My.Resources.Excel, False)
        btnTool.MenuItemAdd("btnUpdate", "Update dữ liệu từ Excel", "Update", My.Resources.editdatasource_16x16, False)

        btnTool.ShowArrowButton = False
        btnTool.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide

        btnTool.MenuStrip.Items("btnEdit").Visible = JS_IsWelvotro
        ' Import needs either an Excel value or custom import. Update needs both an Excel value
        ' and IsExcelUpdate.
        btnTool.MenuStrip.Items("btnExcel").Visible = (Not Excel.Equals("")) OrElse IsCustomImp
        btnTool.MenuStrip.Items("btnUpdate").Visible = (Not Excel.Equals("")) AndAlso IsExcelUpdate
        ' The Selected button shows only when the host form was opened modally.
        If Not FindForm() Is Nothing Then btnSelected.Visible = FindForm.Modal
    End Sub


    ''' <summary>
    ''' Users may add condition rows but not delete them. Column layout comes from JS_GridLayout
    ''' under the ID "FindBar".
    ''' </summary>
    Private Sub IniGrid()
        dgvList.IsRowHeader = False
        dgvList.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        dgvList.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True

        With New JS_GridLayout()
            .GridID = "FindBar"
            .GridView = dgvList
            .Layout()
        End With
    End Sub

    ''' <summary>
    ''' Binds the DataFunc column to a lookup over a copy of JS_dtFindFunc, so grid edits never
    ''' touch the shared table.
    ''' </summary>
    Private Sub ComboFunc()
        ' Function
        Dim ColFunc As New LookUpColumnInfo() With _
              {
                  .FieldName = "DataFunc",
                  .Caption = "Hàm",
                  .Width = 80
              }
        Dim ItemFunc As RepositoryItemLookUpEdit = New RepositoryItemLookUpEdit() With _
            {
                .DisplayMember = "DataFunc",
                .ValueMember = "DataFunc"
            }
        ItemFunc.Columns.Add(ColFunc)
        ItemFunc.DataSource = JS_dtFindFunc.Copy
        dgvList.Columns("DataFunc").ColumnEdit = ItemFunc
        dgvList.Columns("DataFunc").RealColumnEdit.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Filters JS_dtFindBar by an exact String.Equals on FindID and binds the result as a new
    ''' table.
    ''' </summary>
    Public Sub FieldLoad()
        Dim Rows As EnumerableRowCollection(Of DataRow) = From row In JS_dtFindBar Where row.Field(Of String)("FindID").Equals(FindID) Select row
        FieldList = JS_Linq2Table(Rows, JS_dtFindBar)
        dgcList.DataSource = FieldList
    End Sub

    ''' <summary>
    ''' Load các giá trị mặc định vào ô lưới
    ''' </summary>
    ''' <param name="_FindID"></param>
    ''' <remarks>ID phải trùng với ID của Báo cáo nếu muốn đc
    ''' Load điều kiện mặc định</remarks>
    Public Sub FindLoad(ByVal _FindID As String)
        'Khi ham nay chay thi BeforeChange nghia la nguoi dung dang chon
        IsNewKeyword = False
        ' Default info
        FindID = _FindID
        ' Init menu, grid
        IniMenu()
        ' IniGrid runs before ComboFunc, which looks up dgvList's DataFunc column by name.
        IniGrid()
        ComboFunc()
        ' Load data value
        FieldLoad()
        ' Set default value
        AddDefault()
        ' Show Clear button
        btnClear.Visible = True
        ' Re-armed only after AddDefault, so the defaults count as program input and the user's
        ' first edit clears them.
        IsNewKeyword = True
    End Sub

    ''' <summary>
    ''' Default tra ve FieldList chua cau hinh
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DefaultFind()
        ' Reloads, applies the defaults and searches at once, with the flag off so the default
        ' writes do not trigger ClearDefault.
        IsNewKeyword = False
        FieldLoad()
        AddDefault()
        Find()
        IsNewKeyword = True
    End Sub

    ''' <summary>
    ''' Add cac dieu kien mac dinh truoc
    ''' 
    ''' Vi du: FindDefaultAdd(New JS_Age("^")) => Tim kiem cac hop dong tu dau nam den nay 
    ''' </summary>
    ''' <param name="_Default"></param>
    ''' <remarks>Sử dụng kết hợp module thời gian</remarks>
    Public Sub FindDefaultAdd(ByVal _Default As JS_Find)
        ' Nothing and empty-field entries are ignored. Duplicates are kept, and since AddDefault
        ' applies them in order, the last one for a field wins.
        If _Default Is Nothing Then Exit Sub
        If _Default.DataField.Equals("") Then Exit Sub
        FindDefault.Add(_Default)
    End Sub

    ''' <summary>
    ''' Empties the list only; values already written into the grid stay.
    ''' </summary>
    Public Sub FindDefaultClear()
        FindDefault.Clear()
    End Sub

    ''' <summary>
    ''' BefFindClick fires before GetWhere, so handlers can still change Except or the grid. Where
    ''' is rebuilt even when the lock then blocks FindClick.
    ''' </summary>
    Public Sub Find()
        RaiseEvent BefFindClick(btnFind, New System.EventArgs)
        GetWhere()
        ' The bar is blocked only when the grid has rows and none holds a real value. With zero
        ' rows the flag is False and the search goes on.
        If IsLockNoneFind AndAlso IsNoneFindValue Then
            lblMsg.Text = "Anh/Chị phải nhập điều kiện tìm kiếm. Để tối ưu lưu lượng dữ liệu phải tải về từ máy chủ."
            Exit Sub
        End If
        lblMsg.Text = ""
        RaiseEvent FindClick(btnFind, New System.EventArgs)
    End Sub

    Public Sub SetFocus()
        dgvList.SetFocusCol = 2
        dgvList.IsEnterFocus = True
        dgcList.SetFocus()
    End Sub

    ''' <summary>
    ''' Ham lay chuoi Where
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetWhere()
        Dim ls_Where As String = ""
        Dim ls_fld As String = ""
        Dim _Field As String = ""
        Dim _Func As String = ""
        Dim _Value As String = ""

        ' Starts True only when rows exist. Any row with a value other than "" or "%" turns it
        ' False.
        IsNoneFindValue = dgvList.RowCount > 0
        With dgvList
            For i As Integer = 0 To .RowCount - 1
                _Field = .GetRowCellDisplayText(i, "DataFind")
                _Func = .GetRowCellDisplayText(i, "DataFunc")
                _Value = .GetRowCellDisplayText(i, "DataValue")

                ' Thay doi '**' thanh '*'
                Do While (_Value.Contains("**"))
                    _Value = _Value.Replace("**", "*")
                Loop
                ' Thay doi '%%' thanh '%'
                Do While (_Value.Contains("%%"))
                    _Value = _Value.Replace("%%", "%")
                Loop
                ' Thay doi '*' thanh '%'
                Do While (_Value.Contains("*"))
                    _Value = _Value.Replace("*", "%")
                Loop


                ' Rows with an empty value are skipped. The exception is Not Like on DataType 0 or
                ' 4, which goes on with the empty value and yields e.g. "(Name Not Like N'')".
                If (JS_IsNull(_Value, "").Equals("")) Then
                    If (_Func.Equals("Not Like")) Then
                        If Not ({0, 4}.Contains(CInt(.GetRowCellValue(i, "DataType")))) Then Continue For
                    Else
                        Continue For
                    End If

                End If
                If _Value.Length > 0 AndAlso Not _Value.Equals("%") Then IsNoneFindValue = False

                ls_fld = ""
                Select Case .GetRowCellValue(i, "DataType")
                    ' Numeric types take only comparison operators and numeric text, unquoted. For
                    ' example Qty, ">=", "10" gives "Qty >= 10". Anything else goes to NoValue.
                    Case 1, 2 ' Date or word
                        If IsNumeric(_Value) Then
                            Select Case _Func
                                Case "=", ">", ">=", "<", "<="
                                    ls_fld = _Field
                                    ls_fld = ls_fld & " " & _Func
                                    ls_fld = ls_fld & " " & _Value
                                Case Else
                                    GoTo NoValue
                            End Select
                        Else
                            GoTo NoValue
                        End If
                    ' Dates take any function except Like and Not Like. JS_DateCtr renders the
                    ' value.
                    Case 3 ' Date
                        If IsDate(_Value) Then
                            Select Case _Func
                                Case "Like", "Not Like"
                                    GoTo NoValue
                            End Select
                            ls_fld = _Field
                            ls_fld = ls_fld & " " & _Func
                            ls_fld = ls_fld & " " & JS_DateCtr(CDate(_Value))
                        Else
                            GoTo NoValue
                        End If
                    ' The function is ignored; the clause is always "=0" or "=1". The check
                    ' editor's "True"/"False" display text matches in any case.
                    Case 5 'Boolean
                        Select Case _Value
                            Case "0", "False"
                                ls_fld = _Field
                                ls_fld = ls_fld & "=0"
                            Case "1", "True"
                                ls_fld = _Field
                                ls_fld = ls_fld & "=1"
                            Case Else
                                GoTo NoValue
                        End Select
                    ' Other types become a Unicode literal with single quotes doubled. For example
                    ' Name, "Like", "O'Ng%" gives "Name Like N'O''Ng%'".
                    Case Else
                        ls_fld = _Field
                        ls_fld = ls_fld & " " & _Func
                        ls_fld = ls_fld & " N'" & _Value.Replace("'", "''") & "'"
                End Select
                ' A clause matching everything (N'%') is dropped. The rest are wrapped and ANDed,
                ' e.g. "(Qty >= 10) AND (Name Like N'Ng%')".
                If (Not ls_fld.Equals("")) AndAlso (Not ls_fld.Contains("N'%'")) Then
                    ls_fld = "(" & ls_fld & ")"
                    If ls_Where.Equals("") Then
                        ls_Where = ls_fld
                    Else
                        ls_Where = ls_Where & " AND " & ls_fld
                    End If
                End If
                Continue For
' Invalid input lands here. The cell is blanked so the grid shows that the condition was not used.
NoValue:
                ls_fld = ""
                ' Reset value
                .SetRowCellValue(i, "DataValue", "")
            Next
        End With
        If (Not JS_IsNull(ls_Where, "").Equals("")) Then
            ' Any '*' still in the assembled text, field names included, becomes '%'.
            ls_Where = Replace(ls_Where, "*", "%")
            ls_Where = " WHERE " & ls_Where
        End If

        ' Check Except
        If (Not JS_IsNull(Except, "").Equals("")) Then
            ' Except is added even with no grid condition, giving " WHERE " followed by Except
            ' alone.
            If (JS_IsNull(ls_Where, "").Equals("")) Then
                ls_Where = " WHERE " & Except
            Else
                ls_Where = ls_Where & " AND " & Except
            End If
        End If

        ' Set Where
        Me.Where = ls_Where
    End Sub

#Region " XU LY DEFAULT "
    ''' <summary>
    ''' Ham nay dua ra Dieu kien theo Default
    ''' Default Se dc THEM vao cuoi Where
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddDefault()
        ' Applies every FindDefault entry to FieldList in list order.
        For Each _Default As JS_Find In FindDefault
            AddDefault(_Default)
        Next
    End Sub
    Private Sub AddDefault(ByVal _Default As JS_Find)
        ' Only the first row whose DataField matches is set. A default for a field not in
        ' FieldList has no effect.
        If (_Default.DataField.Equals("")) Then Exit Sub
        For Each row As DataRow In FieldList.Rows
            If (row("DataField").Equals(_Default.DataField)) Then
                row("DataFunc") = _Default.DataFunc
                row("DataValue") = _Default.DataValue
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Blanks each non-empty value except the iClosed and IsLocked rows, so those two filters
    ''' survive a user's new keyword.
    ''' </summary>
    Private Sub ClearDefault()
        For Each row As DataRow In FieldList.Rows
            If (row("DataValue").Equals("")) Then Continue For
            If ({"iClosed", "IsLocked"}.Contains(CStr(row("DataField")))) Then Continue For
            row("DataValue") = ""
        Next
    End Sub

#End Region

#End Region

#Region " 5. MENU / TOOLBAR "

    ''' <summary>
    ''' CloseEditor commits a half-typed cell so GetWhere reads it.
    ''' </summary>
    Private Sub btnFind_Click(sender As Object, e As System.EventArgs) Handles btnFind.Click
        dgvList.CloseEditor()
        Find()
    End Sub

    Private Sub btnSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelected.Click
        RaiseEvent SelectedClick(sender, e)
    End Sub

    Private Sub btnFind_MenuItemClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.MenuItemClick
        Select Case Sender.Tag
            Case "Default"
                DefaultFind()
            ' Reloads without defaults and leaves IsNewKeyword False, so later edits clear nothing
            ' until FindLoad or DefaultFind re-arms it.
            Case "Clear"
                IsNewKeyword = False
                FieldLoad()
            Case "SQL"
                ' Shows Where as of the last Find, not the grid's current state.
                JS_MsgBox(Me.Where, MsgBoxStyle.OkOnly, JS_MsgImage.Info, JS_MsgButton.OKOnly)
        End Select
    End Sub

#End Region

#Region " 6. EVENTS "

    ''' <summary>
    ''' Does nothing while the bar is disabled. F6 focuses the grid, F7 acts as Selected only when
    ''' that button shows, and F8 acts as the Find button.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not Enabled Then Exit Sub

        If e.KeyCode = Keys.F6 Then
            If Not DockPanel Is Nothing Then DockPanel.Show()
            SetFocus()
        ElseIf e.KeyCode = Keys.F7 Then
            If Not btnSelected.Visible Then Exit Sub
            RaiseEvent SelectedClick(sender, e)
        ElseIf e.KeyCode = Keys.F8 Then
            dgvList.CloseEditor()
            Find()
        End If
    End Sub

    ''' <summary>
    ''' Hooks the parent's KeyDown only when the parent is a JS_Form, storing it in PaForm.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pa As Object = ParentForm
        If pa Is Nothing Then Exit Sub
        If Not TypeOf pa Is JS_Form Then Exit Sub
        PaForm = pa
        AddHandler PaForm.KeyDown, AddressOf Form_KeyDown
    End Sub
    
    ''' <summary>
    ''' Date cells that parse are redrawn through CDate and CStr, so they show in the current
    ''' culture's format. Other types keep their text.
    ''' </summary>
    Private Sub dgvList_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles dgvList.CustomDrawCell
        If (Not e.Column.Name.Equals("DataValue")) Then Exit Sub
        Select Case dgvList.GetRowCellValue(e.RowHandle, "DataType")
            Case 3
                ' Kiem tra xem co phai Date khong
                If IsDate(e.CellValue) Then
                    e.DisplayText = CStr(CDate(e.CellValue))
                End If
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' The first user edit after re-arming turns the flag off and clears the defaults. It then
    ''' writes e.Value back, because ClearDefault may have blanked the edited cell too. Later edits
    ''' pass through untouched.
    ''' </summary>
    Private Sub dgvList_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles dgvList.CellValueChanged
        If IsNewKeyword Then
            IsNewKeyword = False
            Dim _Value As Object = e.Value
            ClearDefault()
            dgvList.SetRowCellValue(e.RowHandle, e.Column.Name, _Value)
        End If
    End Sub

    ''' <summary>
    ''' Editor choice follows the same DataType groups that GetWhere uses when building clauses.
    ''' </summary>
    Private Sub dgvList_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles dgvList.CustomRowCellEdit
        If (Not e.Column.Name.Equals("DataValue")) Then Exit Sub
        Select Case dgvList.GetRowCellValue(e.RowHandle, "DataType")
            Case 3
                With ItemDateEdit
                    .EditFormat.FormatString = "{0:dd/MM/yyyy}"
                    .DisplayFormat.FormatString = "{0:dd/MM/yyyy}"
                    .Mask.EditMask = "dd/MM/yyyy"
                    .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                End With
                e.RepositoryItem = ItemDateEdit
            Case 1, 2
                e.RepositoryItem = ItemCalcEdit
            Case 5
                e.RepositoryItem = ItemCheckEdit
            Case Else
                e.RepositoryItem = ItemTextEdit
        End Select
    End Sub

#End Region


#Region " BUTTONS "

    ''' <summary>
    ''' The arrow is hidden, so a click opens the menu below the button's left edge.
    ''' </summary>
    Private Sub btnTool_Click(sender As Object, e As EventArgs) Handles btnTool.Click
        If Not btnTool.MenuStrip Is Nothing Then
            Dim tempPoint As New System.Drawing.Point(0, btnTool.Height)
            tempPoint = btnTool.PointToScreen(tempPoint)
            btnTool.MenuStrip.Show(tempPoint, System.Windows.Forms.ToolStripDropDownDirection.BelowRight)
        End If
    End Sub

    ''' <summary>
    ''' Edit reopens the field editor for FindID, then reloads fields and defaults, dropping the
    ''' current values.
    ''' </summary>
    Private Sub btnTool_MenuItemClick(sender As Object, e As EventArgs) Handles btnTool.MenuItemClick
        Select Case sender.Tag
            Case "Edit"
                ' Edit Find Bar
                With New AP_FindBarEditor
                    .FindID = FindID
                    .ShowDialog()
                    .Dispose()
                End With
                FieldLoad()
                AddDefault()
            Case "Excel"
                ' Import from Excel
                If IsCustomImp Then
                    RaiseEvent MenuItemClick(sender, e)
                    Exit Select
                End If

                ' The host hears of the import only when the dialog returns OK.
                With New AP_ImportExcel
                    .Excel = Excel
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        RaiseEvent MenuItemClick(sender, e)
                    End If
                    .Dispose()
                End With
            ' Update opens the same dialog. The host tells it apart from an import by the sender's
            ' Tag.
            Case "Update"
                With New AP_ImportExcel
                    .Excel = Excel
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        RaiseEvent MenuItemClick(sender, e)
                    End If
                    .Dispose()
                End With
            ' Items added through MenuItemAdd reach the host unchanged.
            Case Else
                RaiseEvent MenuItemClick(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Host items are routed back through MenuItemClick by their Tag. The arrow is hidden again
    ''' after each add.
    ''' </summary>
    Public Sub MenuItemAdd(_Name As String, _Text As String, _Tag As String, Optional _Image As System.Drawing.Image = Nothing)
        btnTool.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
        btnTool.ShowArrowButton = False
        btnTool.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
    End Sub

    ''' <summary>
    ''' Same reload as the Clear menu item, leaving IsNewKeyword False.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Khi ham nay chay thi BeforeChange nghia la nguoi dung da tu xoa dong du lieu trong luoi
        IsNewKeyword = False
        ' Load data value
        FieldLoad()
    End Sub

#End Region

End Class
