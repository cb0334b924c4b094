' Base DevExpress form that tracks an edit status in a JS_MenuAllow object and uses it to decide
' whether the form may close. Setting iStatus updates MenuAllow, recomputes CanClose and raises
' StatusChanged. While CanClose is False, Escape and user closing are refused. The constructor
' shows a wait form, and OnShown closes it once the form appears, after applying non-Vietnamese
' captions and, for modal forms, centring and reparenting the form.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Public Class JS_Form
    Inherits XtraForm

#Region "Variables"
    <ToolboxItemAttribute(False)> Public Property MenuAllow() As New JS_MenuAllow
    <ToolboxItemAttribute(False)> Public Property CanClose As Boolean
    <ToolboxItemAttribute(False)> Public Property IsHasNew As Boolean
    <ToolboxItemAttribute(False)> Public Property IsShowed As Boolean
    <ToolboxItemAttribute(False)> Public Property IsLoading As Boolean
    <ToolboxItemAttribute(False)> Public Property IsCenter As Boolean
    <ToolboxItemAttribute(False)> Public Property Lang As New JS_clsLangForm
    ''' <summary>The Vietnamese and English captions of the form, which JS_clsLangForm reads and writes as it does the controls'.</summary>
    <ToolboxItemAttribute(False)> Public Property Text1 As String
    <ToolboxItemAttribute(False)> Public Property Text2 As String

    Public Event StatusChanged As OnStatusChanged
    Public Delegate Sub OnStatusChanged(ByVal Sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Returns 0 when MenuAllow is Nothing, but the setter dereferences it directly. Only statuses
    ''' 0 and 1 allow closing, so setting 2 makes CanClose False.
    ''' </summary>
    <ToolboxItemAttribute(False)> Public Property iStatus() As Byte
        Get
            If MenuAllow Is Nothing Then
                Return 0
            Else
                Return MenuAllow.iStatus
            End If
        End Get
        Set(ByVal value As Byte)

            ' The change from status 2 to 1 sets IsHasNew, which nothing in this class resets
            ' afterwards.
            If MenuAllow.iStatus = 2 AndAlso value = 1 Then IsHasNew = True

            MenuAllow.iStatus = value
            CanClose = CType(IIf(value <= 1, True, False), Boolean)
            ' An exception thrown by a StatusChanged handler is shown as a warning message instead
            ' of propagating to the caller of the setter.
            Try
                RaiseEvent StatusChanged(Me, New EventArgs)
            Catch ex As Exception
                JS_MsgBox(ex.Message, MsgBoxStyle.YesNo, JS_MsgImage.Warning, JS_MsgButton.CancelOnly)
            End Try

        End Set
    End Property
#End Region
#Region "Functions"
    Private Sub ShowModal()

        ' Forms nearly as wide as the working area are left where they are and keep their owner.
        ' For example, with a 1920x1040 area, an 800x600 form gets Top (1040-600)/2-15 = 205 and
        ' Left (1920-800)/2+110 = 670.
        If Me.Width >= Screen.PrimaryScreen.WorkingArea.Width - 220 Then Exit Sub
        If IsCenter Then

            Me.WindowState = FormWindowState.Normal
            Me.Top = CInt(((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2) - 15)
            Me.Left = CInt(((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2) + 110)
        End If

        If JS_MainForm IsNot Nothing Then
            ' An existing owner is kept only if it is itself modal.
            If Me.Owner Is Nothing OrElse Me.Owner.Modal = False Then Me.Owner = JS_MainForm
        End If

    End Sub

    Public Sub ShowFull()
        Me.WindowState = FormWindowState.Normal
        ' On a 1920x1040 working area this gives 1860x980 at Top 30, Left 30.
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 60
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 60
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)

    End Sub
#End Region
#Region "Events"
    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        If JS_Common.JS_DesignMode Then Exit Sub
        ' Captions are swapped only for languages other than "VN".
        If JS_LangID.Equals("VN") = False Then Lang.SetText(Me)

        IsShowed = True

        ' Closes the wait form that the constructor opened.
        JS_WaitFormClose()
        If Me.Modal Then ShowModal()
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Escape
                ' When closing is blocked, the key is swallowed before the base handler sees it.
                If Not CanClose Then Exit Sub
                Me.Close()
            Case Keys.F1
        End Select

        MyBase.OnKeyDown(e)
    End Sub
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' The base call raises FormClosing first, so subscribers run before the cancel decision
        ' below.
        MyBase.OnFormClosing(e)
        ' Only user closing is blocked; closes from code or Windows shutdown still go through. Under Mono a modal form that
        ' code closes through DialogResult (OK, Yes, No...) reports UserClosing too.
        If e.CloseReason = CloseReason.UserClosing And Not CanClose AndAlso Not (Modal AndAlso DialogResult <> DialogResult.None AndAlso DialogResult <> DialogResult.Cancel) Then
            e.Cancel = True
        End If
    End Sub
    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        GC.Collect()
    End Sub

    Private Sub Me_StyleChanged(sender As Object, e As EventArgs) Handles Me.StyleChanged
        If Me.DesignMode Then
            AppearanceObject.DefaultFont = New Font("Tahoma", 9, FontStyle.Regular)
            AppearanceObject.DefaultMenuFont = AppearanceObject.DefaultFont
        End If
    End Sub
#End Region

    Public Sub New()
        ' This call is required by the windows form designer.

        If Not DesignMode Then
            ' The wait form opens before InitializeComponent, so it covers the form's construction
            ' until OnShown.
            JS_Funs.JS_WaitFormShow()
            MenuAllow = New JS_MenuAllow
            Lang = New JS_clsLangForm
            CanClose = True
            IsHasNew = False
            IsShowed = False
            IsLoading = False
            IsCenter = True
        End If
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
