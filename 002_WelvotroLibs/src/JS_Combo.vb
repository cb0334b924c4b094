' A DevExpress lookup combo whose columns can come from the shared JS_Common.JS_dtCombo table,
' matched by ComboID. It also offers key lookups, clipboard and function-key shortcuts, and a
' right-click menu. The first DataSource assignment drives setup: it loads the configured columns
' (unless ColumnAdd already added some), builds the default menu, then keys a DataTable on
' ValueMember so row lookups by key work. Function keys and menu clicks load nothing themselves;
' they raise DataAdd, DataFind, DataRefresh, AftRefresh and MenuItemClick for the host form to
' handle.
Option Compare Text
Imports Welvotro.SVR
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing
Imports DevExpress.Utils

<ToolboxItem(True)> _
Public Class JS_Combo
    Inherits DevExpress.XtraEditors.LookUpEdit

#Region "Properties"
    Public Property IsCanEdit As Boolean = False
    ''' <summary>
    ''' IsMenuHide is read only when the menu is built on the first DataSource assignment, so it
    ''' must be set before that.
    ''' </summary>
    Public Property IsMenuHide As Boolean = False
#End Region

#Region "Design Property"

    ''' <summary>
    ''' ComboID selects the configuration rows that define the columns, matched ignoring case, and
    ''' tells the F6 editor which configuration to open.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property ComboID As String = ""
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property MenuID As String = ""
    ''' <summary>
    ''' This class only ever resets IsRefresh to False: after F5, ReLoad and the mnuData or mnuAdd
    ''' menu items.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Property IsRefresh As Boolean = False


    ''' <summary>
    ''' Counts rows only for a DataTable source; a DataView or any other source reports 0.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property ItemCount As Integer
        Get
            If GetType(Data.DataTable).IsInstanceOfType(Properties.DataSource) Then
                Dim dt As DataTable = TryCast(Properties.DataSource, DataTable)
                If dt IsNot Nothing Then
                    Return dt.Rows.Count
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Default property, so combo("K01") returns the row keyed "K01", or Nothing when absent or
    ''' when the source is neither a DataTable nor a DataView.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Default Public ReadOnly Property GetRowByKeyValue(ByVal KeyID As String) As DataRow
        Get
            If GetType(Data.DataTable).IsInstanceOfType(Properties.DataSource) Then
                Dim dt As DataTable = TryCast(Properties.DataSource, DataTable)
                If dt IsNot Nothing Then
                    ' Rows.Find depends on the primary key set when this table was assigned
                    ' through DataSource.
                    Return dt.Rows.Find(KeyID)
                Else
                    Return Nothing
                End If
            ElseIf GetType(Data.DataView).IsInstanceOfType(Properties.DataSource) Then
                Dim dv As DataView = TryCast(Properties.DataSource, DataView)
                If dv IsNot Nothing Then
                    ' DataView.Find searches the view's Sort column, not ValueMember, so the view
                    ' needs a Sort on the key column; a miss gives -1, returned as Nothing.
                    Dim i As Integer = dv.Find(KeyID)
                    If i < 0 Then Return Nothing
                    Return dv(i).Row
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>The name other screens read GetRowByKeyValue by.</summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property ItemRow(ByVal KeyID As String) As DataRow
        Get
            Return GetRowByKeyValue(KeyID)
        End Get
    End Property
    ''' <summary>
    ''' GetColumnValue("Price", 0) yields 0 when the box is empty or the base lookup gives Nothing;
    ''' a DBNull cell is returned as is, since only Nothing is replaced.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Function GetColumnValue(ByVal fieldName As String, Optional ByVal noValue As Object = Nothing) As Object
        If Me.Text.Equals("") Then
            Return noValue
        Else
            Dim mVal As Object = MyBase.GetColumnValue(fieldName)
            If mVal Is Nothing Then
                Return noValue
            Else
                Return mVal
            End If
        End If
    End Function
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> Public Overloads Property DataSource As Object
        Get
            Return Me.Properties.DataSource
        End Get
        Set(value As Object)
            ' Only the first assignment, while the source is still Nothing, loads columns and
            ' builds the menu; later assignments reuse both.
            If Me.Properties.DataSource Is Nothing Then
                ColumnLoad()
                MenuItemAdd()
            End If
            ' ColumnLoad runs first because it may set ValueMember, which the key is built from.
            ' The key column must hold unique, non-null values, or setting PrimaryKey throws.
            If GetType(DataTable).IsInstanceOfType(value) AndAlso value IsNot Nothing Then
                value.PrimaryKey = New DataColumn() {value.Columns(Properties.ValueMember)}
            End If
            Properties.DataSource = value
        End Set
    End Property
    ''' <summary>
    ''' Columns added here make ColumnLoad skip the configuration. colMember "Display", "Value" or
    ''' "Member" (both) picks the role; any other text leaves the members unchanged.
    ''' </summary>
    Public Sub ColumnAdd(ByVal colField As String _
                         , ByVal colCaption As String _
                         , ByVal colWidth As Integer _
                         , Optional colMember As String = "")
        Dim col As New LookUpColumnInfo
        With col
            .FieldName = colField
            .Caption = colCaption
            .Width = colWidth
        End With
        Properties.Columns.Add(col)
        ' String.Equals is ordinal, unaffected by Option Compare Text, so lower-case "display"
        ' sets nothing.
        If colMember.Equals("Display") Then
            Properties.DisplayMember = colField
        ElseIf colMember.Equals("Value") Then
            Properties.ValueMember = colField
        ElseIf colMember.Equals("Member") Then
            Properties.DisplayMember = colField
            Properties.ValueMember = colField
        End If
    End Sub
    Private Sub ColumnLoad()
        If IsDesignMode Then Exit Sub
        If JS_Funs.JS_IsNull(ComboID, "").Equals("") Then Exit Sub
        ' Columns from ColumnAdd or an earlier load win; configuration is read only into an empty
        ' column list.
        If Properties.Columns.Count > 0 Then Exit Sub
        ' The ComboID match ignores case; t1 is an identity projection handed with JS_dtCombo to
        ' JS_Linq2Table to get a DataTable to iterate.
        Dim t As EnumerableRowCollection(Of DataRow) = JS_Common.JS_dtCombo.AsEnumerable().Where(Function(row) row.Field(Of String)("ComboID").Equals(ComboID, StringComparison.CurrentCultureIgnoreCase))
        Dim t1 As EnumerableRowCollection(Of DataRow) = t.Select(Function(row) row)
        ' PopupWidth restarts at 0 and each CreatCol adds its column width.
        Properties.PopupWidth = 0
        Properties.Columns.Clear()
        Dim dt As DataTable = JS_Data.JS_Linq2Table(t1, JS_Common.JS_dtCombo)
        For Each dr As DataRow In dt.Rows
            CreatCol(dr)
        Next
        ' With no ValueMember chosen, the first configured column becomes both display and value
        ' member; with no matching rows nothing changes.
        If JS_Funs.JS_IsNull(Properties.ValueMember, "").Equals("") Then
            If Properties.Columns.Count > 0 Then
                With Properties
                    .DisplayMember = .Columns(0).FieldName
                    .ValueMember = .Columns(0).FieldName
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds one column from a configuration row's ColField, ColCaption and ColWidth, adding its
    ''' width to PopupWidth, so widths 80 and 200 give a 280-pixel popup.
    ''' </summary>
    Private Sub CreatCol(ByVal row As DataRow)
        Dim col As New LookUpColumnInfo
        With col
            .FieldName = row("ColField")
            .Caption = row("ColCaption")
            .Width = row("ColWidth")
            ' Formatting applies only with a non-empty ColFormat: ColType 3 is a date, 2 a
            ' right-aligned number, anything else a custom format.
            If Not row("ColFormat").Equals("") Then
                Select Case row("ColType")
                    Case 3
                        .FormatType = FormatType.DateTime
                    Case 2
                        .Alignment = HorzAlignment.Far
                        .FormatType = FormatType.Numeric
                    Case Else
                        .FormatType = FormatType.Custom
                End Select
                .FormatString = row("ColFormat")
            End If
        End With
        Properties.Columns.Add(col)
        Properties.PopupWidth += col.Width
    End Sub

#End Region

#Region "Sub New"
    ''' <summary>
    ''' Input is forced to upper case, search is case-insensitive auto-filter, the popup shows at
    ''' most 10 rows, and typed text is never accepted as a new value.
    ''' </summary>
    Public Sub New()
        Text = ""
        Me.Properties.Mask.BeepOnError = False
        Me.EnterMoveNextControl = True
        Me.Properties.AppearanceFocused.BackColor = Color.YellowGreen
        Me.Properties.AcceptEditorTextAsNewValue = DefaultBoolean.False
        Me.Properties.AllowDropDownWhenReadOnly = DefaultBoolean.True
        Me.Properties.AllowMouseWheel = True
        Me.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        Me.Properties.CharacterCasing = CharacterCasing.Upper
        Me.Properties.CaseSensitiveSearch = False
        Me.Properties.SearchMode = SearchMode.AutoFilter
        Me.Properties.UseDropDownRowsAsMaxCount = True
        Me.Properties.DropDownRows = 10
        ' Each new value reaches the bound source at once rather than on validation.
        Me.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolTip = "Nhấn chuột phải để gọi menu"
        IsCanEdit = False
        IsMenuHide = False
    End Sub
#End Region

#Region "Function"
    Protected Overrides Sub OnGotFocus(e As System.EventArgs)
        MyBase.OnGotFocus(e)
        SelectAll()
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Base key handling runs first, then the shortcuts below.
        MyBase.OnKeyDown(e)
        If e.Control Then
            If e.KeyCode = Keys.V Then
                ' Ctrl+V sets the pasted text as the key value directly; Ctrl+C copies the key
                ' value, not the displayed text, and copies nothing when it is empty.
                Me.EditValue = Clipboard.GetText()
            ElseIf e.KeyCode = Keys.C Then
                If Me.EditValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(Me.EditValue.ToString()) Then
                    Clipboard.SetText(Me.EditValue.ToString())
                End If
            End If
        Else
            If e.KeyCode = Keys.Delete Then
                ' Clearing goes through the Text property below, so a bound key-only combo also
                ' writes the cleared value back.
                Text = ""
                DoClosePopup(DevExpress.XtraEditors.PopupCloseMode.Immediate)
            ElseIf e.KeyCode = Keys.F2 Then
                RaiseEvent DataAdd()
            ElseIf e.KeyCode = Keys.F3 Then
                RaiseEvent DataFind()
            ElseIf e.KeyCode = Keys.F5 Then
                ' DataRefresh handlers finish before IsRefresh is reset and AftRefresh is raised.
                RaiseEvent DataRefresh()
                IsRefresh = False
                RaiseEvent AftRefresh()
            ElseIf e.KeyCode = Keys.F6 Then
                ' The configuration editor opens only when JS_Common.JS_IsWelvotro is true.
                If Not JS_Common.JS_IsWelvotro Then Exit Sub
                Using FrmEdit As New AP_ComboEditor With {.ComboID = ComboID}
                    FrmEdit.ShowDialog()
                End Using
            End If
        End If
    End Sub
#End Region

#Region "Sub"
    ''' <summary>
    ''' Same reload as F5, but without AftRefresh.
    ''' </summary>
    Public Sub ReLoad()
        RaiseEvent DataRefresh()
        IsRefresh = False
    End Sub
#End Region

#Region "Event"
    ''' <summary>
    ''' When ValueMember equals DisplayMember the text is the key, so it goes into EditValue and,
    ''' with exactly one binding, is written to the source at once; otherwise the base lookup by
    ''' display text runs. Declared Overloads, it hides the base Text, so code holding a LookUpEdit
    ''' reference bypasses this.
    ''' </summary>
    Public Overloads Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            If Properties.ValueMember.Equals(Properties.DisplayMember) Then
                EditValue = value
                If DataBindings.Count = 1 AndAlso Not IsWriting Then
                    IsWriting = True
                    Try
                        DataBindings(0).WriteValue()
                    Finally
                        IsWriting = False
                    End Try
                End If
            Else
                MyBase.Text = value
            End If
        End Set
    End Property
    ''' <summary>One guard for every bound combo, memo and search box: a box that a write pushes meanwhile takes the row's value and writes nothing back.</summary>
    Friend Shared IsWriting As Boolean
    Public Delegate Sub OnAftRefresh()
    Public Delegate Sub OnDataAdd()
    Public Delegate Sub OnDataFind()
    Public Delegate Sub OnDataRefresh()
    Public Delegate Sub OnMenuItemClick(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event DataAdd As OnDataAdd
    Public Event DataFind As OnDataFind
    Public Event DataRefresh As OnDataRefresh
    Public Event AftRefresh As OnAftRefresh
    ''' <summary>
    ''' Created lazily by the first MenuItemAdd call and shared by every item.
    ''' </summary>
    Private mnuStrip As ContextMenuStrip
    Public Event MenuItemClick As OnMenuItemClick
    ''' <summary>
    ''' MenuItemClick goes out first with the clicked item as sender; mnuData or mnuAdd then also
    ''' get AftRefresh. Unlike F5, this path raises no DataRefresh itself.
    ''' </summary>
    Private Sub MenuItem_Click(sender As System.Object, e As System.EventArgs)
        RaiseEvent MenuItemClick(sender, e)
        If sender.Name.Equals("mnuData") OrElse sender.Name.Equals("mnuAdd") Then
            IsRefresh = False
            RaiseEvent AftRefresh()
        End If
    End Sub

#End Region

#Region "Sub Action"
    Public Sub MenuItemClear()
        If mnuStrip Is Nothing Then Return
        mnuStrip.Items.Clear()
    End Sub
    Private Sub MenuItemAdd()
        ' Clearing first keeps the default items from doubling when the source is reset to Nothing
        ' and assigned again; items callers added are removed too.
        If IsMenuHide Then Return
        MenuItemClear()
        MenuItemAdd("mnuData", "Cập nhật lại dữ liệu (F5)", "mnuData", My.Resources.pagenext_16x16)
        MenuItemAdd("mnuFind", "Tìm kiếm dữ liệu (F3)", "mnuFind", My.Resources.Apply_16x16)

    End Sub
    ''' <summary>
    ''' Every item's Click goes to MenuItem_Click; the strip is reassigned as the context menu on
    ''' each call, which changes nothing after the first.
    ''' </summary>
    Public Sub MenuItemAdd(ByVal mnName As String, ByVal mnText As String, ByVal mnTag As String, Optional ByVal mnImage As Image = Nothing)
        If mnuStrip Is Nothing Then
            mnuStrip = New ContextMenuStrip
        End If
        Dim mnu As New ToolStripMenuItem
        With mnu
            .Name = mnName
            .Text = mnText
            .Tag = mnTag
            .Image = mnImage
        End With
        mnuStrip.Items.Add(mnu)
        AddHandler mnu.Click, AddressOf MenuItem_Click
        Me.ContextMenuStrip = mnuStrip
    End Sub


#End Region


End Class
