' Builds a bar of four JS_Button controls in a right-docked flow panel beside a red message label,
' and turns their clicks into the bar's own events. Print, Grid and Pivot clicks all go through
' ButtonClick. ButtonClick clears Msg and the button's Tag and raises ClickBef. Only when no
' handler left a Tag does it go on to the button's own event, with the button disabled, and then
' to ClickAft. The Close button takes a separate path: it raises ClickClose and then closes or
' cancels the form holding the bar. Menu items added with MenuItemAdd report back through
' MenuClick, and the Text1/Text2 setters pick each caption through TextShow.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

''' <summary>
''' The report screens' bar: Print, Grid, Pivot and Close buttons and a message line. A click raises
''' ClickBef with the button as sender (a handler refuses by setting its Tag), then ClickPrint,
''' ClickGrid or ClickPivot, then ClickAft. Text2 replaces Text1 on the buttons when the language is EG.
''' </summary>
Public Class JS_PrintBar
    Inherits XtraUserControl

    ''' <summary>
    ''' MenuItemAdd and ButtonClick route by each button's Name, so renaming one would stop its
    ''' routing; the Text given here shows until a Text1 or Text2 setter runs.
    ''' </summary>
    Private WithEvents btnPrint As New JS_Button With {.Name = "btnPrint", .Text = "In", .AutoSize = True}
    Private WithEvents btnGrid As New JS_Button With {.Name = "btnGrid", .Text = "Lưới", .AutoSize = True}
    Private WithEvents btnPivot As New JS_Button With {.Name = "btnPivot", .Text = "Pivot", .AutoSize = True}
    Private WithEvents btnClose As New JS_Button With {.Name = "btnClose", .Text = "Đóng", .AutoSize = True}
    ''' <summary>
    ''' Red, fill-docked label behind Msg; it takes whatever width the button panel leaves.
    ''' </summary>
    Private ReadOnly lblMsg As New Label With {.Dock = DockStyle.Fill, .ForeColor = Color.Red, .TextAlign = ContentAlignment.MiddleLeft}
    Private ReadOnly pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False, .Padding = New Padding(3)}

    ''' <summary>
    ''' Same shape as EventHandler; handlers receive the clicked JS_Button as sender.
    ''' </summary>
    Public Delegate Sub OnClickPrint(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub OnClickGrid(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub OnClickPivot(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ClickBef and ClickAft fire around the three report buttons, not around Close.
    ''' </summary>
    Public Event ClickBef As EventHandler
    Public Event ClickPrint As OnClickPrint
    Public Event ClickGrid As OnClickGrid
    Public Event ClickPivot As OnClickPivot
    Public Event ClickAft As EventHandler
    Public Event ClickClose As EventHandler
    ''' <summary>
    ''' Raised for a menu item of Print, Grid or Pivot, with the sender that the button's
    ''' MenuItemClick passed.
    ''' </summary>
    Public Event MenuClick As EventHandler

    Public Sub New()
        pnlButtons.Controls.AddRange(New Control() {btnPrint, btnGrid, btnPivot, btnClose})
        ' lblMsg is added before pnlButtons because WinForms docks from the end of the collection:
        ' the right-docked panel is placed first and the Fill label gets only the space left.
        ' Swapping the two lets the label run under the buttons.
        Controls.Add(lblMsg)
        Controls.Add(pnlButtons)
        Height = 38
    End Sub

#Region "Properties"
    Public Property PrintEnable As Boolean
        Get
            Return btnPrint.Enabled
        End Get
        Set(value As Boolean)
            btnPrint.Enabled = value
        End Set
    End Property
    Public Property GridEnable As Boolean
        Get
            Return btnGrid.Enabled
        End Get
        Set(value As Boolean)
            btnGrid.Enabled = value
        End Set
    End Property
    Public Property PivotEnable As Boolean
        Get
            Return btnPivot.Enabled
        End Get
        Set(value As Boolean)
            btnPivot.Enabled = value
        End Set
    End Property
    Public Property CloseEnable As Boolean
        Get
            Return btnClose.Enabled
        End Get
        Set(value As Boolean)
            btnClose.Enabled = value
        End Set
    End Property
    Public Property PrintVisible As Boolean
        Get
            Return btnPrint.Visible
        End Get
        Set(value As Boolean)
            btnPrint.Visible = value
        End Set
    End Property
    Public Property GridVisible As Boolean
        Get
            Return btnGrid.Visible
        End Get
        Set(value As Boolean)
            btnGrid.Visible = value
        End Set
    End Property
    Public Property PivotVisible As Boolean
        Get
            Return btnPivot.Visible
        End Get
        Set(value As Boolean)
            btnPivot.Visible = value
        End Set
    End Property
    Public Property CloseVisible As Boolean
        Get
            Return btnClose.Visible
        End Get
        Set(value As Boolean)
            btnClose.Visible = value
        End Set
    End Property
    Public Property PrintImage As Image
        Get
            Return btnPrint.Image
        End Get
        Set(value As Image)
            btnPrint.Image = value
        End Set
    End Property
    Public Property GridImage As Image
        Get
            Return btnGrid.Image
        End Get
        Set(value As Image)
            btnGrid.Image = value
        End Set
    End Property
    Public Property PivotImage As Image
        Get
            Return btnPivot.Image
        End Get
        Set(value As Image)
            btnPivot.Image = value
        End Set
    End Property
    Public Property CloseImage As Image
        Get
            Return btnClose.Image
        End Get
        Set(value As Image)
            btnClose.Image = value
        End Set
    End Property
    Public Property PrintHint As String
        Get
            Return btnPrint.ToolTip
        End Get
        Set(value As String)
            btnPrint.ToolTip = value
        End Set
    End Property
    Public Property GridHint As String
        Get
            Return btnGrid.ToolTip
        End Get
        Set(value As String)
            btnGrid.ToolTip = value
        End Set
    End Property
    Public Property PivotHint As String
        Get
            Return btnPivot.ToolTip
        End Get
        Set(value As String)
            btnPivot.ToolTip = value
        End Set
    End Property
    Public Property PrintText1 As String
        Get
            Return btnPrint.Text1
        End Get
        Set(value As String)
            ' Each Text setter refreshes the caption at once; a later change of JS_LangID shows
            ' only after a setter runs again.
            btnPrint.Text1 = value : TextShow(btnPrint)
        End Set
    End Property
    Public Property PrintText2 As String
        Get
            Return btnPrint.Text2
        End Get
        Set(value As String)
            btnPrint.Text2 = value : TextShow(btnPrint)
        End Set
    End Property
    Public Property GridText1 As String
        Get
            Return btnGrid.Text1
        End Get
        Set(value As String)
            btnGrid.Text1 = value : TextShow(btnGrid)
        End Set
    End Property
    Public Property GridText2 As String
        Get
            Return btnGrid.Text2
        End Get
        Set(value As String)
            btnGrid.Text2 = value : TextShow(btnGrid)
        End Set
    End Property
    Public Property PivotText1 As String
        Get
            Return btnPivot.Text1
        End Get
        Set(value As String)
            btnPivot.Text1 = value : TextShow(btnPivot)
        End Set
    End Property
    Public Property PivotText2 As String
        Get
            Return btnPivot.Text2
        End Get
        Set(value As String)
            btnPivot.Text2 = value : TextShow(btnPivot)
        End Set
    End Property
    Public Property CloseText1 As String
        Get
            Return btnClose.Text1
        End Get
        Set(value As String)
            btnClose.Text1 = value : TextShow(btnClose)
        End Set
    End Property
    Public Property CloseText2 As String
        Get
            Return btnClose.Text2
        End Get
        Set(value As String)
            btnClose.Text2 = value : TextShow(btnClose)
        End Set
    End Property
    Public Property Msg As String
        Get
            Return lblMsg.Text
        End Get
        Set(value As String)
            ' Nothing becomes an empty string, so the getter returns "" rather than Nothing after
            ' any set.
            lblMsg.Text = JS_IsNull(value, "")
        End Set
    End Property
#End Region

    ''' <summary>Shows Text2 when the language is EG and Text2 is set, else Text1 when set.</summary>
    Friend Shared Sub TextShow(btn As JS_Button)
        ' Equals is ordinal, so only the exact upper-case "EG" picks Text2. With Text1 "Print" and
        ' Text2 "" under EG, the first test fails and the caption becomes "Print". With both
        ' empty, the caption from the field initializer stays.
        If JS_LangID.Equals("EG") AndAlso Not JS_IsNull(btn.Text2, "").Equals("") Then
            btn.Text = btn.Text2
        ElseIf Not JS_IsNull(btn.Text1, "").Equals("") Then
            btn.Text = btn.Text1
        End If
    End Sub

    Public Sub MenuItemAdd(_Button As String, _Name As String, _Text As String, _Tag As String, Optional _Image As Image = Nothing)
        ' Only the three report buttons take menu items; any other name, btnClose included, is
        ' ignored without error.
        Select Case _Button
            Case "btnPrint" : btnPrint.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
            Case "btnGrid" : btnGrid.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
            Case "btnPivot" : btnPivot.MenuItemAdd(_Name, _Text, _Tag, _Image, False)
        End Select
    End Sub

    Private Sub ButtonClick(btn As JS_Button, e As EventArgs)
        ' Tag is cleared first so a refusal left from the previous click cannot block this one. A
        ' ClickBef handler refuses by putting any non-empty text in it, and then neither the
        ' button's event nor ClickAft fires.
        btn.Tag = ""
        ' Msg is cleared before ClickBef so a handler can post a fresh message explaining its
        ' refusal.
        Msg = ""
        RaiseEvent ClickBef(btn, e)
        If Not JS_IsNull(btn.Tag, "").Equals("") Then Exit Sub
        ' Disabled while the handler runs so the button cannot be clicked again mid-run.
        btn.Enabled = False
        Try
            Select Case btn.Name
                Case "btnPrint" : RaiseEvent ClickPrint(btn, e)
                Case "btnGrid" : RaiseEvent ClickGrid(btn, e)
                Case "btnPivot" : RaiseEvent ClickPivot(btn, e)
            End Select
        Finally
            ' Re-enabled even when a handler throws. This also overrides a PrintEnable, GridEnable
            ' or PivotEnable set to False inside ClickPrint, ClickGrid or ClickPivot, so such a
            ' change belongs in ClickAft.
            btn.Enabled = True
        End Try
        ' Reached only when the button's event returns normally; an exception leaves through
        ' Finally and skips ClickAft.
        RaiseEvent ClickAft(btn, e)
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ButtonClick(btnPrint, e)
    End Sub
    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        ButtonClick(btnGrid, e)
    End Sub
    Private Sub btnPivot_Click(sender As Object, e As EventArgs) Handles btnPivot.Click
        ButtonClick(btnPivot, e)
    End Sub
    Private Sub btn_MenuItemClick(sender As Object, e As EventArgs) Handles btnPrint.MenuItemClick, btnGrid.MenuItemClick, btnPivot.MenuItemClick
        RaiseEvent MenuClick(sender, e)
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' ClickClose is raised before the form is closed and has no way to stop the close.
        RaiseEvent ClickClose(btnClose, e)
        Dim frm As Form = FindForm()
        If frm Is Nothing Then Exit Sub
        ' On a JS_Form, CanClose is set to True before the close below.
        If TypeOf frm Is JS_Form Then CType(frm, JS_Form).CanClose = True
        ' A modal form is ended by setting DialogResult to Cancel, which closes the dialog and
        ' returns Cancel to ShowDialog; a modeless form is closed directly. A bar that is not on a
        ' form does nothing after ClickClose.
        If frm.Modal Then frm.DialogResult = DialogResult.Cancel Else frm.Close()
    End Sub
End Class
