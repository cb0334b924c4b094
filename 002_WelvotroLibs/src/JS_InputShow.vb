''' <summary>
''' Dialog that asks for one number: the caller sets Title, Msg, Value and optionally MinValue and
''' MaxValue, Load copies them into the caption, group box and editor, and the action bar's edit
''' button returns the edited number with DialogResult OK.
''' </summary>
Public Class JS_InputShow
    Public Property Title As String
    Public Property Msg As String
    Public Property Value As Decimal
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property MinValue As Integer = -1
    Public Property MaxValue As Integer = -1

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Title
        Me.grbTitle.Text = Msg
        Me.nudValue.Value = Value
        Me.nudValue.MinValue = MinValue
        Me.nudValue.MaxValue = MaxValue

        JS_ActionBar1.EditEnable = True
        JS_ActionBar1.CloseEnable = True
    End Sub

    Private Sub JS_ActionBar1_ClickEdit(ByVal sender As Object, ByVal e As EventArgs) Handles JS_ActionBar1.ClickEdit
        ' Only this handler copies the editor back, so closing any other way leaves Value as the
        ' caller passed it.
        Value = nudValue.Value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
