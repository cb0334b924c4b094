' Stand-in for DevExpress XtraBars Docking2010: button styles and button event args for header buttons, and a document
' manager whose widget view lays its documents out plainly in a table (one captioned box a document). No painting.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget

Namespace DevExpress.XtraBars.Docking2010
    Public Enum ButtonStyle
        [Default] = 0
        PushButton = 1
        CheckButton = 2
    End Enum

    Partial Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As XtraEditors.ButtonPanel.IBaseButton
        Public Sub New(button As XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub BaseButtonEventHandler(sender As Object, e As BaseButtonEventArgs)

    ''' Shows its view's documents inside ContainerControl.
    Partial Public Class DocumentManager
        Inherits Component
        Implements ISupportInitialize
        Private _view As BaseView, _container As ContainerControl
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property View As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                _view = value
                If value IsNot Nothing Then value.Manager = Me
            End Set
        End Property
        Public Property ContainerControl As ContainerControl
            Get
                Return _container
            End Get
            Set(value As ContainerControl)
                _container = value
                If _view IsNot Nothing Then _view.Attach()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _view IsNot Nothing Then _view.Attach()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views
    Partial Public Class DocumentEventArgs
        Inherits EventArgs
        Public ReadOnly Property Document As BaseDocument
        Public Sub New(document As BaseDocument)
            Me.Document = document
        End Sub
    End Class
    Partial Public Class QueryControlEventArgs
        Inherits DocumentEventArgs
        Public Property Control As Control
        Public Sub New(document As BaseDocument)
            MyBase.New(document)
        End Sub
    End Class
    Public Delegate Sub QueryControlEventHandler(sender As Object, e As QueryControlEventArgs)

    Partial Public Class BaseDocument
        Public Property Caption As String
        Public Property ControlName As String
        Public Property ControlTypeName As String
        Public Property Image As Image
        Public Property Control As Control
    End Class

    ''' A view of a document manager; it gets each document's control through QueryControl.
    Partial Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Event QueryControl As QueryControlEventHandler
        Public Property Manager As DocumentManager
        Protected Function GetControl(doc As BaseDocument) As Control
            If doc.Control IsNot Nothing Then Return doc.Control
            Dim e As New QueryControlEventArgs(doc)
            RaiseEvent QueryControl(Me, e)
            doc.Control = e.Control
            Return doc.Control
        End Function
        ''' Builds the view's controls inside the manager's container.
        Friend MustOverride Sub Attach()
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Widget
    Public Enum LayoutMode
        FlowLayout = 0
        StackLayout = 1
        TableLayout = 2
    End Enum

    Partial Public Class ColumnDefinition
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Partial Public Class RowDefinition
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Partial Public Class StackGroupContainer
        Public Property Orientation As Orientation
    End Class
    Partial Public Class DocumentProperties
        Public Property AllowClose As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' A dashboard tile: placed by its row and column, showing its caption, header buttons and control.
    Partial Public Class Document
        Inherits BaseDocument
        Public Property ColumnIndex As Integer
        Public Property ColumnSpan As Integer = 1
        Public Property RowIndex As Integer
        Public Property RowSpan As Integer = 1
        Public ReadOnly Property Properties As New DocumentProperties
        Public ReadOnly Property CustomHeaderButtons As New List(Of XtraBars.Docking.CustomHeaderButton)
        Public Event CustomButtonClick As BaseButtonEventHandler
        Friend Sub RaiseButtonClick(b As XtraBars.Docking.CustomHeaderButton)
            ' The clicked button b is not passed on, so handlers always get e.Button as Nothing in
            ' this stub, unlike DevExpress, where the event args carry the clicked header button.
            RaiseEvent CustomButtonClick(Me, New BaseButtonEventArgs(Nothing))
        End Sub
    End Class

    Partial Public Class DocumentCollection
        Inherits List(Of Document)
        Private ReadOnly _view As WidgetView
        Friend Sub New(view As WidgetView)
            _view = view
        End Sub
        Public Shadows Sub AddRange(docs As IEnumerable(Of Document))
            MyBase.AddRange(docs) : _view.Attach()
        End Sub
    End Class

    ''' Lays its documents out in a table of Columns x Rows inside the manager's container.
    Partial Public Class WidgetView
        Inherits BaseView
        Private _table As TableLayoutPanel, _scheduled As Boolean
        Public ReadOnly Property Columns As New List(Of ColumnDefinition)
        Public ReadOnly Property Rows As New List(Of RowDefinition)
        Public ReadOnly Property Documents As DocumentCollection
        Public ReadOnly Property RootContainer As New StackGroupContainer
        Public Property LayoutMode As LayoutMode
        Public Sub New()
            Documents = New DocumentCollection(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' Lays the documents out once the caller has set them up: after the current message, on a created container.
        Friend Overrides Sub Attach()
            Dim host = If(Manager Is Nothing, Nothing, Manager.ContainerControl)
            If host Is Nothing OrElse _scheduled Then Return
            _scheduled = True
            If host.IsHandleCreated Then
                host.BeginInvoke(New MethodInvoker(AddressOf Build))
            Else
                Dim h As EventHandler = Nothing
                h = Sub()
                        RemoveHandler host.HandleCreated, h
                        host.BeginInvoke(New MethodInvoker(AddressOf Build))
                    End Sub
                AddHandler host.HandleCreated, h
            End If
        End Sub

        Private Sub Build()
            _scheduled = False
            Dim host = If(Manager Is Nothing, Nothing, Manager.ContainerControl)
            If host Is Nothing OrElse Documents.Count = 0 Then Return
            If _table Is Nothing Then
                _table = New TableLayoutPanel With {.Dock = DockStyle.Fill}
                host.Controls.Add(_table)
                _table.BringToFront()
            End If
            _table.SuspendLayout()
            _table.Controls.Clear() : _table.ColumnStyles.Clear() : _table.RowStyles.Clear()
            ' LayoutMode is never read: documents always go into a table, even for FlowLayout or
            ' StackLayout, unlike DevExpress, whose widget view arranges them by that mode. The
            ' table grows past Columns and Rows to fit the furthest index plus span, e.g. a
            ' document at column 2 with span 2 needs 4 columns.
            Dim nCols = Math.Max(1, Math.Max(Columns.Count, Documents.Max(Function(d) d.ColumnIndex + d.ColumnSpan)))
            Dim nRows = Math.Max(1, Math.Max(Rows.Count, Documents.Max(Function(d) d.RowIndex + d.RowSpan)))
            _table.ColumnCount = nCols : _table.RowCount = nRows
            For i = 0 To nCols - 1
                ' Each column and row gets an equal share (Percent 1 apiece), since the
                ' definitions here carry no length, unlike DevExpress, where each definition's
                ' Length sets its size.
                _table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 1))
            Next
            For i = 0 To nRows - 1
                _table.RowStyles.Add(New RowStyle(SizeType.Percent, 1))
            Next
            For Each d In Documents
                Dim box As New GroupBox With {.Text = d.Caption, .Dock = DockStyle.Fill}
                Dim c = GetControl(d)
                If c IsNot Nothing Then c.Dock = DockStyle.Fill : box.Controls.Add(c)
                Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .FlowDirection = FlowDirection.RightToLeft}
                For Each b In d.CustomHeaderButtons
                    Dim hb = b, doc = d
                    Dim btn As New Button With {.Text = If(hb.UseCaption AndAlso Not String.IsNullOrEmpty(hb.Caption), hb.Caption, "..."), .AutoSize = True}
                    If hb.ImageOptions.Image IsNot Nothing AndAlso Not hb.UseCaption Then btn.Image = hb.ImageOptions.Image : btn.Text = ""
                    AddHandler btn.Click, Sub() doc.RaiseButtonClick(hb)
                    bar.Controls.Add(btn)
                Next
                If bar.Controls.Count > 0 Then box.Controls.Add(bar)
                _table.Controls.Add(box, d.ColumnIndex, d.RowIndex)
                _table.SetColumnSpan(box, Math.Max(1, d.ColumnSpan)) : _table.SetRowSpan(box, Math.Max(1, d.RowSpan))
            Next
            _table.ResumeLayout()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    Partial Public Class CustomHeaderButtonImageOptions
        Public Property Image As Image
    End Class
    ''' A button in a dock panel's or document's caption.
    Partial Public Class CustomHeaderButton
        Public Property Caption As String
        Public Property UseCaption As Boolean = True
        Public ReadOnly Property ImageOptions As New CustomHeaderButtonImageOptions
    End Class
End Namespace
