Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

''' <summary>
''' The editors and containers that the screens' designers place. IsCanEdit marks the fields that
''' JS_LockEdit unlocks while a form is adding or editing; Text1 and Text2 hold the Vietnamese and
''' English captions that JS_clsLangForm reads and writes.
''' </summary>
<ToolboxItem(True)>
Public Class JS_Label
    Inherits LabelControl
    Public Property Text1 As String
    Public Property Text2 As String
End Class

<ToolboxItem(True)>
Public Class JS_TextBox
    Inherits TextEdit
    Public Property IsCanEdit As Boolean
    ''' <summary>True lets only ASCII characters in, as codes and IDs need.</summary>
    Public Property IsASCII As Boolean
    Public Sub New()
        EnterMoveNextControl = True
        Properties.AppearanceFocused.BackColor = Color.YellowGreen
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        If IsASCII AndAlso AscW(e.KeyChar) > 127 Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub
    ''' <summary>Drops from Text the non-ASCII characters that IsASCII keeps out of typing (pasted ones).</summary>
    Public Sub ACSII()
        Text = New String(If(Text, "").Where(Function(c) AscW(c) <= 127).ToArray)
    End Sub
End Class

<ToolboxItem(True)>
Public Class JS_TextButton
    Inherits ButtonEdit
    Public Property IsCanEdit As Boolean
    Public Property IsASCII As Boolean
    Public Sub New()
        EnterMoveNextControl = True
        Properties.AppearanceFocused.BackColor = Color.YellowGreen
    End Sub
    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        If IsASCII AndAlso AscW(e.KeyChar) > 127 Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub
End Class

''' <summary>
''' A button with an optional drop-down menu: MenuItemAdd fills it, the arrow or MenuItemShow opens
''' it, and a click on an item raises MenuItemClick with the item (its Tag tells which) as sender.
''' </summary>
<ToolboxItem(True)>
Public Class JS_Button
    Inherits DropDownButton
    Public Property IsCanEdit As Boolean
    Public Property Text1 As String
    Public Property Text2 As String
    Public Property MenuStrip As ContextMenuStrip
    Public Event MenuItemClick(sender As Object, e As EventArgs)
    Public ReadOnly Property IsDesignMode As Boolean
        Get
            Return DesignMode OrElse LicenseManager.UsageMode = LicenseUsageMode.Designtime
        End Get
    End Property
    Public Sub MenuItemAdd(_Name As String, _Text As String, _Tag As String, _Image As Image, _BeginGroup As Boolean)
        If MenuStrip Is Nothing Then MenuStrip = New ContextMenuStrip
        If _BeginGroup AndAlso MenuStrip.Items.Count > 0 Then MenuStrip.Items.Add(New ToolStripSeparator)
        Dim mnuItem As New ToolStripMenuItem(_Text, _Image) With {.Name = _Name, .Tag = _Tag}
        AddHandler mnuItem.Click, Sub(s, e) RaiseEvent MenuItemClick(s, e)
        MenuStrip.Items.Add(mnuItem)
    End Sub
    Public Sub MenuItemClear()
        If MenuStrip IsNot Nothing Then MenuStrip.Items.Clear()
    End Sub
    Public Sub MenuItemShow()
        If MenuStrip Is Nothing OrElse MenuStrip.Items.Count = 0 Then Exit Sub
        MenuStrip.Show(Me, New Point(0, Height))
    End Sub
    Private Sub Me_ArrowButtonClick(sender As Object, e As EventArgs) Handles Me.ArrowButtonClick
        MenuItemShow()
    End Sub
End Class

''' <summary>FormatString sets the display and edit format; MinValue and MaxValue bound the value when both are set.</summary>
<ToolboxItem(True)>
Public Class JS_CalcEdit
    Inherits CalcEdit
    Public Property IsCanEdit As Boolean
    Public Property MinValue As Decimal
    Public Property MaxValue As Decimal
    Private m_FormatString As String = ""
    Public Property FormatString As String
        Get
            Return m_FormatString
        End Get
        Set(value As String)
            m_FormatString = value
            If JS_IsNull(value, "").Equals("") Then Exit Property
            Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Properties.DisplayFormat.FormatString = value
            Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            Properties.EditFormat.FormatString = value
        End Set
    End Property
    Public Sub New()
        EnterMoveNextControl = True
        Properties.AppearanceFocused.BackColor = Color.YellowGreen
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
    Protected Overrides Sub OnValidating(e As CancelEventArgs)
        If MaxValue > MinValue Then
            If Value < MinValue Then Value = MinValue
            If Value > MaxValue Then Value = MaxValue
        End If
        MyBase.OnValidating(e)
    End Sub
End Class

''' <summary>The grid's number editor (grid layouts set ColEditor 1 or 2); values outside MinValue..MaxValue are refused.</summary>
<ToolboxItem(False)>
Public Class JS_CalcEditX
    Inherits RepositoryItemCalcEdit
    Public Property MinValue As Decimal
    Public Property MaxValue As Decimal
    Private m_FormatString As String = ""
    ''' <summary>Sets the display and edit format, as JS_CalcEdit.FormatString does.</summary>
    Public Property FormatString As String
        Get
            Return m_FormatString
        End Get
        Set(value As String)
            m_FormatString = value
            If JS_IsNull(value, "").Equals("") Then Exit Property
            DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            DisplayFormat.FormatString = value
            EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            EditFormat.FormatString = value
        End Set
    End Property
    Public Sub New()
        AddHandler EditValueChanging, AddressOf Me_EditValueChanging
    End Sub
    Private Sub Me_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        If MaxValue <= MinValue OrElse Not IsNumeric(e.NewValue) Then Exit Sub
        If CDec(e.NewValue) < MinValue OrElse CDec(e.NewValue) > MaxValue Then e.Cancel = True
    End Sub
End Class

<ToolboxItem(True)>
Public Class JS_CheckBox
    Inherits CheckEdit
    Public Enum Yesno As Byte
        ChkNo = 0
        ChkYes = 1
    End Enum
    Public Property IsCanEdit As Boolean
    Public Property Value As Byte
    Public Property Text1 As String
    Public Property Text2 As String
    Public Sub New()
        EnterMoveNextControl = True
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
End Class

<ToolboxItem(True)>
Public Class JS_RadioGroup
    Inherits RadioGroup
    Public Property IsCanEdit As Boolean
    Public Sub New()
        EnterMoveNextControl = True
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
End Class

<ToolboxItem(True)>
Public Class JS_DateEdit
    Inherits DateEdit
    Public Property IsCanEdit As Boolean
    Public Sub New()
        EnterMoveNextControl = True
        Properties.AppearanceFocused.BackColor = Color.YellowGreen
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
End Class

<ToolboxItem(True)>
Public Class JS_TimeEdit
    Inherits TimeEdit
    Public Property IsCanEdit As Boolean
    Public Sub New()
        EnterMoveNextControl = True
        DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
    End Sub
End Class

<ToolboxItem(True)>
Public Class JS_PanelControl
    Inherits PanelControl
    Public Property IsCanEdit As Boolean
    Public Property Value As Byte
End Class

<ToolboxItem(True)>
Public Class JS_GroupControl
    Inherits GroupControl
    Public Property IsCanEdit As Boolean
    Private m_Value As Byte
    ''' <summary>The option the group stands for; a new value raises ValueChanged.</summary>
    Public Property Value As Byte
        Get
            Return m_Value
        End Get
        Set(value As Byte)
            If value = m_Value Then Exit Property
            m_Value = value
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Set
    End Property
    Public Event ValueChanged As EventHandler
    Public Property Text1 As String
    Public Property Text2 As String
End Class

''' <summary>A grid menu item that remembers the row under the cursor when the menu opened.</summary>
Public Class JS_DXMenuItem
    Inherits DevExpress.Utils.Menu.DXMenuItem
    Public Property RowIndex As Integer
End Class
