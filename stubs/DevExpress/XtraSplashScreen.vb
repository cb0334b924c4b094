' Stand-in for DevExpress XtraSplashScreen / XtraWaitForm: a small "please wait" window shown while the code works.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraWaitForm
    ''' A caption and a description line.
    Partial Public Class ProgressPanel
        Inherits Panel
        Private ReadOnly _caption As New Label With {.Dock = DockStyle.Top, .Height = 22, .Font = New Font(Control.DefaultFont, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleCenter}
        Private ReadOnly _description As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.TopCenter}
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New Utils.AppearanceObject
        Public Property ShowCaption As Boolean = True
        Public Property ShowDescription As Boolean = True
        ''' <summary>
        ''' These animation settings and the three Appearance objects are never read here, and no
        ''' wait animation is drawn, unlike the DevExpress panel, which shows an animated indicator.
        ''' </summary>
        Public Property AnimationToTextDistance As Integer
        Public Property BarAnimationElementThickness As Integer
        Public Property WaitAnimationType As Integer
        Public Sub New()
            Controls.Add(_description)
            Controls.Add(_caption)
            Caption = "Please wait"
            Description = "Loading ..."
        End Sub
        Public Property Caption As String
            Get
                Return _caption.Text
            End Get
            Set(value As String)
                _caption.Text = value
            End Set
        End Property
        Public Property Description As String
            Get
                Return _description.Text
            End Get
            Set(value As String)
                _description.Text = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen
    Public Enum SplashFormStartPosition
        [Default] = 0
        Manual = 1
    End Enum
    Public Enum ParentFormState
        Locked = 0
        Unlocked = 1
    End Enum

    ''' The wait window: a ProgressPanel in a borderless form.
    Partial Public Class WaitForm
        Inherits XtraEditors.XtraForm
        Protected ReadOnly Panel As New XtraWaitForm.ProgressPanel With {.Dock = DockStyle.Fill}
        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedSingle
            ControlBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(260, 80)
            TopMost = True
            Controls.Add(Panel)
        End Sub
        Public Overridable Sub SetCaption(caption As String)
            Panel.Caption = caption
        End Sub
        Public Overridable Sub SetDescription(description As String)
            Panel.Description = description
        End Sub
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    Partial Public Class DemoWaitForm
        Inherits WaitForm
    End Class

    Partial Public Class SplashScreen
        Inherits XtraEditors.XtraForm
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    ''' Shows one wait window at a time; Default is the manager while its window is up, else Nothing.
    Partial Public Class SplashScreenManager
        Inherits System.ComponentModel.Component
        Private Shared _default As SplashScreenManager
        Private _form As Form
        Public Shared Property ActivateParentOnSplashFormClosing As Boolean
        Public Shared Property ActivateParentOnWaitFormClosing As Boolean
        Public Property ParentForm As Form
        Public Property ClosingDelay As Integer
        Public Sub New()
        End Sub
        Public Sub New(parentForm As Form, waitFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            Me.ParentForm = parentForm
            WaitFormType = waitFormType
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub
        Public Property WaitFormType As Type
        Public Shared ReadOnly Property [Default] As SplashScreenManager
            Get
                Return _default
            End Get
        End Property
        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso _form.Visible
            End Get
        End Property
        Public Shared Sub ShowDefaultWaitForm()
            ShowDefaultWaitForm(Nothing, "", "")
        End Sub
        Public Shared Sub ShowDefaultWaitForm(parentForm As Form)
            ShowDefaultWaitForm(parentForm, "", "")
        End Sub
        Public Shared Sub ShowDefaultWaitForm(caption As String, description As String)
            ShowDefaultWaitForm(Nothing, caption, description)
        End Sub
        Public Shared Sub ShowDefaultWaitForm(parentForm As Form, caption As String, description As String)
            If _default IsNot Nothing Then Return
            _default = New SplashScreenManager With {.ParentForm = parentForm}
            Dim f As New WaitForm
            If Not String.IsNullOrEmpty(caption) Then f.SetCaption(caption)
            If Not String.IsNullOrEmpty(description) Then f.SetDescription(description)
            _default.ShowWindow(f)
        End Sub
        Public Shared Sub CloseDefaultWaitForm()
            If _default Is Nothing Then Return
            Dim m = _default
            _default = Nothing
            m.CloseWaitForm()
        End Sub
        Public Shared Sub ShowForm(formType As Type)
            ShowForm(Nothing, formType)
        End Sub
        Public Shared Sub ShowForm(parentForm As Form, formType As Type)
            ShowForm(parentForm, formType, False, False)
        End Sub
        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            If _default IsNot Nothing Then Return
            _default = New SplashScreenManager With {.ParentForm = parentForm}
            _default.ShowWindow(CType(Activator.CreateInstance(formType), Form))
        End Sub
        ''' <summary>
        ''' Here throwException, useFadeIn and useFadeOut are all ignored, and a call made while a
        ''' window is already up does nothing, whereas DevExpress can throw in that case and fades
        ''' the window in and out.
        ''' </summary>
        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwException As Boolean)
            ShowForm(parentForm, formType, useFadeIn, useFadeOut)
        End Sub
        Public Shared Sub CloseForm()
            CloseDefaultWaitForm()
        End Sub
        Public Shared Sub CloseForm(throwException As Boolean)
            CloseDefaultWaitForm()
        End Sub
        Private Sub ShowWindow(f As Form)
            _form = f
            ' The window is shown on the calling thread, so it repaints only when that thread
            ' calls Refresh or pumps messages, whereas DevExpress runs its splash and wait forms
            ' on a thread of their own.
            f.Show()
            f.Refresh()
        End Sub
        Public Sub ShowWaitForm()
            If _form IsNot Nothing Then Return
            ShowWindow(If(WaitFormType Is Nothing, New WaitForm, CType(Activator.CreateInstance(WaitFormType), Form)))
        End Sub
        Public Sub CloseWaitForm()
            If _form Is Nothing Then Return
            _form.Close()
            _form.Dispose()
            _form = Nothing
            ' A dialog shown meanwhile keeps the focus: activating its owner would take it from the dialog and close the editor that opened it.
            If Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Modal AndAlso x.Visible) Then Return
            If (ActivateParentOnWaitFormClosing OrElse ActivateParentOnSplashFormClosing) AndAlso ParentForm IsNot Nothing AndAlso Not ParentForm.IsDisposed Then ParentForm.Activate()
        End Sub
        Public Sub SetWaitFormCaption(caption As String)
            Dim w = TryCast(_form, WaitForm)
            If w IsNot Nothing Then w.SetCaption(caption) : w.Refresh()
        End Sub
        Public Sub SetWaitFormDescription(description As String)
            Dim w = TryCast(_form, WaitForm)
            If w IsNot Nothing Then w.SetDescription(description) : w.Refresh()
        End Sub
        Public Sub SendCommand(cmd As [Enum], arg As Object)
            Dim w = TryCast(_form, WaitForm)
            If w IsNot Nothing Then w.ProcessCommand(cmd, arg)
        End Sub
    End Class
End Namespace
