' Supplies two DevExpress editors: a lookup-combo repository item and a memo editor. The combo
' builds its columns from the rows of JS_Common.JS_dtCombo whose ComboID matches its own. It turns
' F2, F3 and F5 and its context-menu clicks into events for the host to handle. The first
' DataSource assignment triggers column loading and menu building. The memo trims its text and
' writes it straight into its single data binding, using the shared JS_Combo.IsWriting flag to
' avoid re-entrant writes.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

''' <summary>
''' Hidden from the toolbox; as a repository item, its settings and events apply to every LookUpEdit
''' that uses it, and each key event supplies the editor concerned.
''' </summary>
<ToolboxItem(False)>
Public Class JS_ComboX
    Inherits RepositoryItemLookUpEdit

    Public Delegate Sub OnDataAdd()
    Public Delegate Sub OnDataFind()
    Public Delegate Sub OnDataRefresh()
    Public Delegate Sub OnMenuItemClick(Sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised on F2; the host decides what adding means.
    ''' </summary>
    Public Event DataAdd As OnDataAdd

    ''' <summary>
    ''' có sử menu chung hay ko
    ''' Mặc định có xương (false) , set (True) ko xương
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property IsMenuHide() As Boolean
        Get
            Return m_IsMenuHide
        End Get
        Set(ByVal value As Boolean)
            m_IsMenuHide = value
        End Set
    End Property
    Private m_IsMenuHide As Boolean

    ''' <summary>
    ''' Hàm này dùng để nhận diện đã refresh listdata chưa , nếu refresh ròi thì ở Layout event ko cần refesh lại nữa
    ''' </summary>
    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property IsRefresh() As Boolean
        Get
            Return m_IsRefresh
        End Get
        Set(ByVal value As Boolean)
            m_IsRefresh = value
        End Set
    End Property
    ''' <summary>
    ''' Inside this class it is only ever set to False, by ReLoad, F5 and menu clicks, so a host
    ''' that sets it True is told that a reload is pending.
    ''' </summary>
    Private m_IsRefresh As Boolean

    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property ComboID() As String
        Get
            Return m_ComboID
        End Get
        Set(ByVal value As String)
            m_ComboID = value
        End Set
    End Property
    ''' <summary>
    ''' Matched case-insensitively against the ComboID column of JS_Common.JS_dtCombo. When it is
    ''' empty, no columns load. F6 passes it to AP_ComboEditor.
    ''' </summary>
    Private m_ComboID As String


    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property MenuID() As String
        Get
            Return m_MenuID
        End Get
        Set(ByVal value As String)
            m_MenuID = value
        End Set
    End Property
    Private m_MenuID As String

    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Private Property LookUpEdit() As LookUpEdit
        Get
            Return m_LookUpEdit
        End Get
        Set(ByVal value As LookUpEdit)
            m_LookUpEdit = value
        End Set
    End Property
    ''' <summary>
    ''' Captured from the sender of the latest KeyDown. Until a key is pressed it is Nothing, so
    ''' EditValue reads return an empty string and writes are ignored.
    ''' </summary>
    Private m_LookUpEdit As LookUpEdit

    '''<exclude />
    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Shadows Property EditValue() As Object
        Get
            Return If(LookUpEdit Is Nothing, "", LookUpEdit.EditValue)
        End Get
        Set(ByVal value As Object)
            If LookUpEdit Is Nothing Then Return
            LookUpEdit.EditValue = value
        End Set
    End Property

    '==================================suport load data ==============
    '''<exclude />
    <ToolboxItem(False)>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Shadows Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            ' Columns and the default menu are built only when the current source is Nothing,
            ' which in practice means the first assignment. They are built before the base
            ' property changes, so members are set when the data arrives.
            If MyBase.DataSource Is Nothing Then
                ColumnLoad()
                MenuItemAdd()
            End If

            MyBase.DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' thêm tất ới define
    ''' </summary>
    Public Sub ColumnAdd(ByVal colField As String, ByVal colCaption As String, ByVal colWidth As Integer,
                         Optional ByVal colMember As String = "")
        Dim Col1 As New LookUpColumnInfo() With {
            .FieldName = colField,
            .Caption = colCaption,
            .Width = colWidth
        }

        ' ColumnLoad skips loading whenever Columns is non-empty, so calling this before the first
        ' DataSource assignment replaces the table-defined columns. Unlike CreatCol, it does not
        ' add to PopupWidth.
        Columns.Add(Col1)
        ' String.Equals is case-sensitive despite Option Compare Text, so only the exact words
        ' "Display", "Value" or "Member" set members; any other value just adds the column.
        If colMember.Equals("Display") Then DisplayMember = colField
        If colMember.Equals("Value") Then ValueMember = colField

        If colMember.Equals("Member") Then
            DisplayMember = colField
            ValueMember = colField

        End If
    End Sub

    Private Sub ColumnLoad()
        If IsDesignMode Then Return
        If JS_Funs.JS_IsNull(ComboID, "").Equals("") Then Return
        ' Keeps columns added by ColumnAdd, or loaded earlier, from being duplicated.
        If Columns.Count > 0 Then Return

        Dim query = From row In JS_Common.JS_dtCombo _
                   Where row.Field(Of String)("ComboID").Equals(ComboID, StringComparison.CurrentCultureIgnoreCase) _
                   Select row

        Columns.Clear()
        ' PopupWidth is then rebuilt as the sum of the column widths; for example, widths of 80
        ' and 120 give a popup 200 wide.
        PopupWidth = 0
        Dim Tmp = JS_Data.JS_Linq2Table(query, JS_Common.JS_dtCombo)

        For Each row As DataRow In Tmp.Rows
            CreatCol(row)
        Next
        ' When no ValueMember was set, the first column serves as both display and value. With
        ' zero matching rows, both members stay unset.
        If JS_Funs.JS_IsNull(ValueMember, "").Equals("") Then
            If Columns.Count > 0 Then
                DisplayMember = Columns(0).FieldName
                ValueMember = Columns(0).FieldName

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds one column from a definition row using ColField, ColCaption and ColWidth. Formatting
    ''' applies only when ColFormat is neither DBNull nor empty. For example, ColType 2 with format
    ''' "n2" gives a right-aligned numeric column, while the same format with ColType 1 is treated
    ''' as Custom.
    ''' </summary>
    Private Sub CreatCol(ByVal row As DataRow)
        Dim Col1 As New LookUpColumnInfo() With {
            .FieldName = row.Item("ColField"),
            .Caption = row.Item("ColCaption"),
            .Width = row.Item("ColWidth")
        }

        If Not IsDBNull(row.Item("ColFormat")) AndAlso Not row.Item("ColFormat").Equals("") Then
            Select Case row.Item("ColType")
                Case 3 'yyyy mm dd
                    Col1.FormatType = FormatType.DateTime
                Case 2 ' number
                    Col1.Alignment = HorzAlignment.Far
                    Col1.FormatType = FormatType.Numeric

                Case Else
                    Col1.FormatType = FormatType.Custom
            End Select
            Col1.FormatString = row.Item("ColFormat")
        End If

        Columns.Add(Col1)
        PopupWidth += Col1.Width
    End Sub

    Public Sub New()
        Me.IsMenuHide = False
        Me.IsRefresh = False
        Me.ComboID = ""
        Me.MenuID = ""


        Mask.BeepOnError = False
        AllowMouseWheel = True
        AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        TextEditStyle = TextEditStyles.Standard
        AcceptEditorTextAsNewValue = DefaultBoolean.False
        AllowDropDownWhenReadOnly = DefaultBoolean.True
        AllowNullInput = DefaultBoolean.True
        ' Typed text is upper-cased, and the popup filters case-insensitively as the user types.
        CharacterCasing = System.Windows.Forms.CharacterCasing.Upper

        CaseSensitiveSearch = False
        SearchMode = SearchMode.AutoFilter

        ActivateDataSource(RepositoryItemLookUpEdit.ActivationMode.None)
        ' Caps the visible popup at ten rows, with scrolling beyond that.
        UseDropDownRowsAsMaxCount = True
        DropDownRows = 10
        IsMenuHide = False
        NullText = ""
    End Sub

    ''' <summary>
    ''' Dùng để nhận diện khi nào thì phim f3
    ''' </summary>
    Public Event DataFind As OnDataFind

    ''' <summary>
    ''' Dùng để nhận diện khi nào thì phim f5
    ''' </summary>
    Public Event DataRefresh As OnDataRefresh

    ''' <summary>
    ''' Hàm dùng để refresh dữ liệu , mà ko cần phải viết fuction nữa
    ''' </summary>
    Public Sub ReLoad()
        ' Lets code trigger the same refresh path as F5 without a key press.
        RaiseEvent DataRefresh()
        IsRefresh = False
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Retargets EditValue at the editor that received the key. A sender that is not a
        ' LookUpEdit sets it to Nothing.
        LookUpEdit = TryCast(sender, LookUpEdit)

        ' Any Ctrl combination returns here, so only Ctrl+V acts, by putting the clipboard text in
        ' as the value; Ctrl with F2, F3, F5 or Delete does nothing.
        If e.Control Then
            If e.KeyCode = System.Windows.Forms.Keys.V Then
                Dim text As String = Clipboard.GetText()
                EditValue = text
            End If
            Return
        End If


        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            ' Clears to an empty string rather than Nothing.
            EditValue = ""

        ElseIf e.KeyCode = System.Windows.Forms.Keys.F2 Then
            RaiseEvent DataAdd()

        ElseIf e.KeyCode = System.Windows.Forms.Keys.F3 Then
            RaiseEvent DataFind()

        ElseIf e.KeyCode = System.Windows.Forms.Keys.F5 Then
            RaiseEvent DataRefresh()
            IsRefresh = False
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F6 Then
            ' The combo definition editor opens only when JS_IsWelvotro is true.
            If Not JS_Common.JS_IsWelvotro Then Return

            ' The dialog is modal and disposed when it closes.
            Using f As New AP_ComboEditor With {.ComboID = ComboID}
                f.ShowDialog()
            End Using

        End If
    End Sub

    Public Event MenuItemClick As OnMenuItemClick


    ''' <summary>
    ''' Created lazily by the first MenuItemAdd call and shared by all items, both the default ones
    ''' and any the host adds.
    ''' </summary>
    Private mnuStrip As ContextMenuStrip

    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is the clicked ToolStripMenuItem, so handlers tell items apart by Name or
        ' Tag, such as "mnuData" or "mnuFind".
        RaiseEvent MenuItemClick(sender, e)
        IsRefresh = False
    End Sub

    Public Sub MenuItemClear()
        If mnuStrip Is Nothing Then Return
        mnuStrip.Items.Clear()
    End Sub

    Private Sub MenuItemAdd()
        ' Clearing first means a repeat call rebuilds the two default items instead of duplicating
        ' them.
        If IsMenuHide Then Return
        MenuItemClear()
        MenuItemAdd("mnuData", "Cập nhật lại dữ liệu (F5)", "mnuData", My.Resources.pagenext_16x16)
        MenuItemAdd("mnuFind", "Tìm kiếm dữ liệu (F3)", "mnuFind", My.Resources.Apply_16x16)
    End Sub

    Public Sub MenuItemAdd(ByVal mnName As String, ByVal mnText As String, ByVal mnTag As String,
                           Optional ByVal mnImage As Image = Nothing)
        If mnuStrip Is Nothing Then mnuStrip = New ContextMenuStrip
        Dim mnuItem As New ToolStripMenuItem() With {
            .Name = mnName,
            .Text = mnText,
            .Tag = mnTag,
            .Image = mnImage
        }

        ' Items are appended with no check for an existing name, so adding the same name twice
        ' shows two entries.
        mnuStrip.Items.Add(mnuItem)
        AddHandler mnuItem.Click, AddressOf MenuItem_Click
        Me.ContextMenuStrip = mnuStrip
    End Sub

End Class

''' <summary>
''' Toolbox-visible memo editor whose bound value updates as the text changes, not only on
''' validation.
''' </summary>
<ToolboxItem(True)>
Public Class JS_MemoText
    Inherits MemoEdit

    Public Property IsCanEdit() As Boolean
        Get
            Return m_IsCanEdit
        End Get
        Set(ByVal value As Boolean)
            m_IsCanEdit = value
        End Set
    End Property
    Private m_IsCanEdit As Boolean

    Public Sub New()
        IsCanEdit = False
        Text = ""
        Properties.Mask.BeepOnError = False
        EnterMoveNextControl = True
        Properties.AppearanceFocused.BackColor = Color.YellowGreen
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

        Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        ' Selecting everything on focus means typing replaces the whole note.
        SelectAll()
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            If Not FindForm() Is Nothing Then
                ' Opens the AP_Remark dialog with the current text and takes the edited text back
                ' only on OK. This is skipped when the memo already sits on a form named
                ' AP_Remark, so that dialog cannot open itself. The key still reaches the base
                ' handler afterwards.
                If Not FindForm().Name.Equals("AP_Remark") Then
                    Using f As New AP_Remark() With {.Remark = Text}
                        If f.ShowDialog() = DialogResult.OK Then
                            Text = f.Remark
                        End If
                    End Using
                End If
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Public Shadows Property Text() As Object
        Get
            ' Always returns trimmed text, so leading and trailing spaces never reach callers.
            Return MyBase.Text.ToString.Trim()
        End Get
        Set(ByVal value As Object)
            ' Nothing and DBNull become an empty string, and strings are trimmed, so assigning "
            ' abc " stores "abc".
            If value Is Nothing OrElse value Is DBNull.Value Then value = ""
            If value.GetType().Name = "String" Then value = value.Trim
            MyBase.Text = value
            ' With exactly one binding, the value is written to the source at once. The shared
            ' flag, reset in Finally even if WriteValue throws, stops a write-back that re-enters
            ' this setter from writing again. It also suppresses the write while any JS_Combo
            ' write is in progress.
            If Me.DataBindings.Count = 1 AndAlso Not JS_Combo.IsWriting Then
                JS_Combo.IsWriting = True
                Try
                    Me.DataBindings(0).WriteValue()
                Finally
                    JS_Combo.IsWriting = False
                End Try
            End If
        End Set
    End Property

End Class
