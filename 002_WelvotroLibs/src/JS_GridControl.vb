' Extends the DevExpress GridControl so that two custom view kinds can be created by name, with
' JS_GridView as the default main view, and so that a cell can show a tooltip taken from another
' column of its DataRow. The constructor creates a private ToolTipController and hooks its
' GetActiveObjectInfo event, and Dispose unhooks and releases it. SetFocus puts the editor into
' the first row of the main view. When that view is empty, SetFocus first raises SetAddRow and
' then checks the row count again.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraGrid.Views.Grid

<ToolboxItem(True)>
Public Class JS_GridControl
    Inherits GridControl

    ''' <summary>
    ''' Created in the constructor and released in Dispose, so it lives exactly as long as this
    ''' control.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Private ToolTipController1 As DevExpress.Utils.ToolTipController


    ''' <summary>
    ''' Name of the DataRow column whose value becomes the hint text; hints appear only when both
    ''' this and CellHintCol2 are non-empty.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CellHintCol1 As String = ""

    ''' <summary>
    ''' Grid column Name (not field name) over whose cells the hint appears.
    ''' </summary>
    <ToolboxItem(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property CellHintCol2 As String = ""

    Public Delegate Sub OnSetAddRow()

    ''' <summary>
    ''' SetFocus raises this when the main view has no rows, then recurses only if a row now exists,
    ''' so a handler that adds nothing ends the attempt without looping.
    ''' </summary>
    Public Event SetAddRow As OnSetAddRow

    Public Sub New()
        ' Bound values are written back as each property changes rather than on validation.
        MyBase.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

        ToolTipController1 = New DevExpress.Utils.ToolTipController
        With ToolTipController1
            .AutoPopDelay = 10000
            .ShowBeak = True
        End With
        MyBase.ToolTipController = ToolTipController1
        AddHandler ToolTipController1.GetActiveObjectInfo, AddressOf Cell_GetActiveObjectInfo
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso ToolTipController1 IsNot Nothing Then
            RemoveHandler ToolTipController1.GetActiveObjectInfo, AddressOf Cell_GetActiveObjectInfo
            ' Cleared only if still ours, so a controller assigned later from outside is left
            ' attached.
            If MyBase.ToolTipController Is ToolTipController1 Then MyBase.ToolTipController = Nothing
            ToolTipController1.Dispose()
            ToolTipController1 = Nothing
        End If
        MyBase.Dispose(disposing)
    End Sub


    Protected Overrides Sub RegisterAvailableViewsCore(ByVal collection As DevExpress.XtraGrid.Registrator.InfoCollection)
        MyBase.RegisterAvailableViewsCore(collection)
        ' Registering these makes "JS_GridView" and "JS_GridBand" valid names for CreateView;
        ' CreateDefaultView depends on it.
        collection.Add(New JS_GridInfoRegistrator)
        collection.Add(New JS_BandInfoRegistrator)
    End Sub
    Protected Overrides Function CreateDefaultView() As DevExpress.XtraGrid.Views.Base.BaseView
        Return CreateView("JS_GridView")
    End Function

    Public Sub SetFocus()
        If TypeOf MainView Is JS_GridView Then
            Dim jsview As JS_GridView = CType(MainView, JS_GridView)
            If jsview.RowCount > 0 Then
                Focus()
                FocusedView = jsview
                With jsview
                    .Focus()
                    .FocusedRowHandle = 0
                    ' SetFocusCol indexes VisibleColumns and must be below the visible column
                    ' count.
                    .FocusedColumn = .VisibleColumns(jsview.SetFocusCol)
                    .SelectCell(0, .FocusedColumn)
                    .ShowEditor()
                End With
            Else
                RaiseEvent SetAddRow()
                If jsview.RowCount > 0 Then
                    SetFocus()
                End If
            End If
        ElseIf TypeOf (MainView) Is JS_GridBand Then
            Dim jsview As JS_GridBand = CType(MainView, JS_GridBand)
            If jsview.RowCount > 0 Then
                Focus()
                FocusedView = jsview
                With jsview
                    .Focus()
                    .FocusedRowHandle = 0
                    .FocusedColumn = .VisibleColumns(jsview.SetFocusCol)
                    .SelectCell(0, .FocusedColumn)
                    .ShowEditor()
                End With
            Else

                RaiseEvent SetAddRow()
                If jsview.RowCount > 0 Then
                    SetFocus()
                End If
            End If
        End If
    End Sub

    Public Shadows Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(value As Object)
            MyBase.DataSource = value
            ' Raises DataSourceChanged explicitly after every assignment.
            MyBase.RaiseDataSourceChanged()
        End Set
    End Property

    Private Sub Cell_GetActiveObjectInfo(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs)
        If CellHintCol1.Equals("") Then Exit Sub
        If CellHintCol2.Equals("") Then Exit Sub

        If Not e.SelectedControl Is Me Then Exit Sub

        ' view is typed Object, so CalcHitInfo and GetDataRow below are late-bound calls resolved
        ' at run time.
        Dim view As Object = GetViewAt(e.ControlMousePosition)
        If view Is Nothing Then Exit Sub
        Dim t As DevExpress.Utils.ToolTipControlInfo = Nothing

        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)
        If hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell Then
            ' Negative handles are not data rows and have no DataRow behind them.
            If hi.RowHandle < 0 Then Exit Sub
            If Not hi.Column.Name.Equals(CellHintCol2) Then Exit Sub

            Dim dr As DataRow = view.GetDataRow(hi.RowHandle)
            If dr.HasErrors Then Exit Sub
            ' Null or empty-string values produce no hint.
            If dr.IsNull(CellHintCol1) OrElse dr(CellHintCol1).Equals("") Then Exit Sub

            t = New DevExpress.Utils.ToolTipControlInfo(0, dr.Item(CellHintCol1))
            With t
                .ImmediateToolTip = False
                .HideHintOnMouseMove = True
                .HideHintOnMouseMove = True
                .ToolTipPosition = Control.MousePosition
            End With
        End If
        ' e.Info is replaced only when a hint was built; otherwise the controller's default
        ' applies.
        If Not t Is Nothing Then e.Info = t
    End Sub

End Class

Public Class JS_GridInfoRegistrator

    Inherits GridInfoRegistrator

    ''' <summary>
    ''' Must match the name passed to CreateView in JS_GridControl.
    ''' </summary>
    Public Overrides ReadOnly Property ViewName() As String

        Get
            Return "JS_GridView"
        End Get

    End Property

    Public Overrides Function CreateView(grid As GridControl) As DevExpress.XtraGrid.Views.Base.BaseView
        ' DirectCast throws InvalidCastException if this view is requested on a grid that is not a
        ' JS_GridControl.
        Return New JS_GridView(DirectCast(grid, JS_GridControl))
    End Function

End Class

Public Class JS_BandInfoRegistrator

    Inherits GridInfoRegistrator

    Public Overrides ReadOnly Property ViewName() As String

        Get
            Return "JS_GridBand"
        End Get

    End Property

    Public Overrides Function CreateView(grid As GridControl) As DevExpress.XtraGrid.Views.Base.BaseView
        ' Same cast rule as JS_GridInfoRegistrator, here building the banded view.
        Return New JS_GridBand(DirectCast(grid, JS_GridControl))
    End Function

End Class
