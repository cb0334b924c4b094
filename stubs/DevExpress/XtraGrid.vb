' Stand-in for DevExpress XtraGrid: GridControl (a panel holding one DataGridView that shows its main view), level tree, summaries, view registration.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid

    Partial Public Class GridControl
        Inherits Panel
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = -2147483648
        Public Const NewItemRowHandle As Integer = -2147483647
        Public Const AutoFilterRowHandle As Integer = -2147483646

        ' The one grid that shows the main view's rows and columns.
        Friend ReadOnly Grid As New InnerGrid With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False,
            .AllowUserToResizeRows = False, .RowHeadersWidth = 30, .BackgroundColor = SystemColors.Window, .BorderStyle = BorderStyle.None}
        Private m_dataSource As Object
        Private m_dataMember As String = ""
        Private m_mainView As BaseView
        Private m_focusedView As BaseView
        Private m_registry As Registrator.InfoCollection
        Private m_initCount As Integer

        Public ReadOnly Property ViewCollection As New ViewRepository(Me)
        Public ReadOnly Property LevelTree As New GridLevelNode()
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator()
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)

        Public Event ProcessGridKey As KeyEventHandler

        Friend Sub RaiseProcessGridKey(e As KeyEventArgs)
            RaiseEvent ProcessGridKey(Me, e)
        End Sub

        ' The footer line under the rows: the summaries of the shown view.
        Friend ReadOnly Footer As New Label With {.Dock = DockStyle.Bottom, .Visible = False, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft, .BorderStyle = BorderStyle.FixedSingle}

        ' The filter line over the rows (the view's auto filter row): its text filters the shown text columns.
        Friend ReadOnly FilterBox As New TextBox With {.Dock = DockStyle.Top, .Visible = False}

        ' The detail area under the rows: the child rows of the focused row, shown by the level's view.
        Friend ReadOnly DetailGrid As New InnerGrid With {.Dock = DockStyle.Bottom, .Height = 160, .Visible = False, .AutoGenerateColumns = False,
            .AllowUserToAddRows = False, .AllowUserToResizeRows = False, .RowHeadersWidth = 30, .BackgroundColor = SystemColors.Window}
        Private ReadOnly DetailSplitter As New Splitter With {.Dock = DockStyle.Bottom, .Visible = False}
        Friend m_detailView As ColumnView

        ''' <summary>
        ''' Unlike DevExpress, whose GridControl paints its views itself, this stub builds the grid
        ''' from WinForms controls. A DataGridView shows the rows, a TextBox stands in for the auto
        ''' filter row, a Label serves as the footer and a second DataGridView holds the detail
        ''' rows.
        ''' </summary>
        Public Sub New()
            Grid.Owner = Me
            DetailGrid.Owner = Me
            ' Docked from the last added: footer at the bottom, the detail above it, the filter line on top, the rows filling the rest.
            Controls.Add(Grid)
            Controls.Add(FilterBox)
            Controls.Add(DetailSplitter)
            Controls.Add(DetailGrid)
            Controls.Add(Footer)
            AddHandler FilterBox.TextChanged, Sub()
                                                  Dim v As ColumnView = TryCast(m_shownView, ColumnView)
                                                  If v IsNot Nothing Then v.ApplyFindFilter(FilterBox.Text)
                                              End Sub
        End Sub

        Public ReadOnly Property Views As ViewRepository
            Get
                Return ViewCollection
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(value As Object)
                m_dataSource = value
                OnDataSourceSet()
                RaiseDataSourceChanged()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return m_dataMember
            End Get
            Set(value As String)
                m_dataMember = If(value, "")
                OnDataSourceSet()
            End Set
        End Property

        Private Sub OnDataSourceSet()
            Dim v As ColumnView = TryCast(MainView, ColumnView)
            If v IsNot Nothing Then v.DataSourceSet()
        End Sub

        Public Event DataSourceChanged As EventHandler

        ' Raised once the main view has taken the new data.
        Protected Overridable Sub RaiseDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Public Property MainView As BaseView
            Get
                If m_mainView Is Nothing AndAlso m_initCount = 0 Then
                    m_mainView = CreateDefaultView()
                    If m_mainView IsNot Nothing Then
                        If Not ViewCollection.Contains(m_mainView) Then ViewCollection.Add(m_mainView)
                        m_mainView.Attach()
                    End If
                End If
                Return m_mainView
            End Get
            Set(value As BaseView)
                If value Is m_mainView Then Return
                If m_mainView IsNot Nothing Then m_mainView.Detach()
                m_mainView = value
                If value Is Nothing Then Return
                value.SetGridControl(Me)
                If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                value.Attach()
            End Set
        End Property

        Public Property FocusedView As BaseView
            Get
                Return If(m_focusedView, MainView)
            End Get
            Set(value As BaseView)
                m_focusedView = value
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return MainView
            End Get
        End Property

        Public ReadOnly Property AvailableViews As Registrator.InfoCollection
            Get
                If m_registry Is Nothing Then
                    m_registry = New Registrator.InfoCollection()
                    RegisterAvailableViewsCore(m_registry)
                End If
                Return m_registry
            End Get
        End Property

        Protected Overridable Sub RegisterAvailableViewsCore(collection As Registrator.InfoCollection)
            collection.Add(New Registrator.GridInfoRegistrator())
        End Sub

        Protected Overridable Function CreateDefaultView() As BaseView
            Return CreateView("GridView")
        End Function

        Public Function CreateView(name As String) As BaseView
            For Each r As Registrator.BaseInfoRegistrator In AvailableViews
                If String.Equals(r.ViewName, name, StringComparison.OrdinalIgnoreCase) Then
                    Dim v As BaseView = r.CreateView(Me)
                    v.SetGridControl(Me)
                    Return v
                End If
            Next
            Return Nothing
        End Function

        ' Shows the child rows of the main view's focused row when a level of the tree names one of its relations.
        Friend Sub UpdateDetail()
            Dim master As ColumnView = TryCast(m_shownView, ColumnView)
            Dim drv As DataRowView = If(master Is Nothing, Nothing, TryCast(master.GetRow(master.FocusedRowHandle), DataRowView))
            Dim node As GridLevelNode = Nothing
            If drv IsNot Nothing Then
                For Each n As GridLevelNode In LevelTree.Nodes
                    ' Only top-level nodes are checked, and the first whose relation the row's
                    ' table has wins. Its rows go to one pane under the grid for the focused row
                    ' only, whereas DevExpress opens detail views inside each expanded master row.
                    If TypeOf n.LevelTemplate Is ColumnView AndAlso drv.Row.Table.ChildRelations.Contains(n.RelationName) Then node = n : Exit For
                Next
            End If
            If node Is Nothing Then
                HideDetail()
                Return
            End If
            Dim v As ColumnView = CType(node.LevelTemplate, ColumnView)
            If m_detailView IsNot Nothing AndAlso m_detailView IsNot v Then m_detailView.HideAsDetail()
            m_detailView = v
            v.SetGridControl(Me)
            DetailSplitter.Visible = True
            DetailGrid.Visible = True
            v.ShowAsDetail(DetailGrid, master, drv.CreateChildView(node.RelationName))
            If TypeOf master Is Views.Grid.GridView Then CType(master, Views.Grid.GridView).RaiseMasterRowExpanded(master.FocusedRowHandle, drv.Row.Table.ChildRelations.IndexOf(node.RelationName))
        End Sub

        Friend Sub HideDetail()
            If m_detailView IsNot Nothing Then m_detailView.HideAsDetail()
            m_detailView = Nothing
            DetailGrid.Visible = False
            DetailSplitter.Visible = False
        End Sub

        ''' <summary>
        ''' This stub returns the main view for any point in the client area, detail pane included.
        ''' DevExpress returns the view actually under the point, which can be a detail view.
        ''' </summary>
        Public Function GetViewAt(pt As Point) As BaseView
            If Not ClientRectangle.Contains(pt) Then Return Nothing
            Return MainView
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initCount = Math.Max(0, m_initCount - 1)
            If m_initCount = 0 AndAlso MainView IsNot Nothing Then MainView.LayoutChanged()
        End Sub

        Public Sub BeginUpdate()
            BeginInit()
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        Public Sub ForceInitialize()
            Dim v As BaseView = MainView
        End Sub

        Public Sub RefreshDataSource()
            Dim v As ColumnView = TryCast(MainView, ColumnView)
            If v IsNot Nothing Then v.RefreshData()
        End Sub

        Public Sub ShowPrintPreview()
            Dim v As ColumnView = TryCast(MainView, ColumnView)
            If v IsNot Nothing Then v.ShowPrintPreview()
        End Sub

    End Class

    ' The views a grid holds (main and detail).
    Partial Public Class ViewRepository
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)

        Private ReadOnly m_grid As GridControl

        Public Sub New(grid As GridControl)
            m_grid = grid
        End Sub

        Public Sub AddRange(views As BaseView())
            For Each v As BaseView In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseView)
            MyBase.InsertItem(index, item)
            item.SetGridControl(m_grid)
        End Sub
    End Class

    ' The navigator under the grid: only its settings are kept.
    Partial Public Class ControlNavigator
        Public ReadOnly Property Buttons As New NavigatorButtons()
        Public Property TextStringFormat As String = ""
        Public Property Margin As Padding
        Public Property Visible As Boolean = True
    End Class

    Partial Public Class NavigatorButtons
        Public ReadOnly Property Append As New NavigatorButton()
        Public ReadOnly Property Remove As New NavigatorButton()
        Public ReadOnly Property Edit As New NavigatorButton()
        Public ReadOnly Property EndEdit As New NavigatorButton()
        Public ReadOnly Property CancelEdit As New NavigatorButton()
    End Class

    Partial Public Class NavigatorButton
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
    End Class

    ' A level of the master-detail tree: the relation name and the view that shows it.
    Partial Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
    End Class

    Partial Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)

        Public Sub AddRange(nodes As GridLevelNode())
            For Each n As GridLevelNode In nodes
                Add(n)
            Next
        End Sub

        Public Overloads Function Add(relationName As String, template As BaseView) As GridLevelNode
            Dim n As New GridLevelNode() With {.RelationName = relationName, .LevelTemplate = template}
            Add(n)
            Return n
        End Function

        ' The node of that relation, or Nothing where none has it.
        Default Public Overloads ReadOnly Property Item(relationName As String) As GridLevelNode
            Get
                For Each n As GridLevelNode In Me
                    If n.RelationName = relationName Then Return n
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ' A summary: the view computes its value from its rows on request.
    Partial Public Class GridSummaryItem
        Public Property FieldName As String = ""
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
        Friend Property View As ColumnView

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType : Me.FieldName = If(fieldName, "") : Me.DisplayFormat = If(displayFormat, "")
        End Sub

        ' True when the summary has something to compute (a kind is set and the view has rows).
        Public ReadOnly Property HasValue As Boolean
            Get
                Dim v As ColumnView = If(View, If(Column Is Nothing, Nothing, Column.View))
                Return SummaryType <> SummaryItemType.None AndAlso v IsNot Nothing AndAlso v.RowCount > 0
            End Get
        End Property

        Friend Property Column As Columns.GridColumn

        Public ReadOnly Property SummaryValue As Object
            Get
                Dim v As ColumnView = If(View, If(Column Is Nothing, Nothing, Column.View))
                If v Is Nothing Then Return Nothing
                Return v.ComputeSummary(SummaryType, If(FieldName = "" AndAlso Column IsNot Nothing, Column.FieldName, FieldName))
            End Get
        End Property

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Try
                If DisplayFormat = "" Then Return If(TypeOf value Is Decimal, CDec(value).ToString("#,##0.##"), value.ToString())
                If DisplayFormat.Contains("{0") Then Return String.Format(DisplayFormat, value)
                Return String.Format("{0:" & DisplayFormat & "}", value)
            Catch ex As FormatException
                Return value.ToString()
            End Try
        End Function
    End Class

    Partial Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub

        Public Sub New(summaryType As SummaryItemType)
            Me.SummaryType = summaryType
        End Sub
    End Class

    Partial Public Class GridGroupSummaryItem
        Inherits GridSummaryItem
        Public Property ShowInGroupColumnFooter As Columns.GridColumn
    End Class

    Partial Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSummaryItem)

        Private ReadOnly m_column As Columns.GridColumn

        Public Sub New(column As Columns.GridColumn)
            m_column = column
        End Sub

        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, Optional displayFormat As String = "") As GridColumnSummaryItem
            Dim s As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(s)
            Return s
        End Function

        Public Sub AddRange(items As GridColumnSummaryItem())
            For Each s As GridColumnSummaryItem In items
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSummaryItem)
            MyBase.InsertItem(index, item)
            item.Column = m_column
        End Sub
    End Class

    Partial Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)

        Private ReadOnly m_view As ColumnView

        Public Sub New(view As ColumnView)
            m_view = view
        End Sub

        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, Optional showInColumn As Columns.GridColumn = Nothing, Optional displayFormat As String = "") As GridGroupSummaryItem
            Dim s As New GridGroupSummaryItem() With {.SummaryType = summaryType, .FieldName = fieldName, .ShowInGroupColumnFooter = showInColumn, .DisplayFormat = displayFormat}
            Add(s)
            Return s
        End Function

        Public Sub AddRange(items As GridSummaryItem())
            For Each s As GridSummaryItem In items
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridSummaryItem)
            MyBase.InsertItem(index, item)
            item.View = m_view
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Registrator

    Partial Public Class BaseInfoRegistrator
        Public Overridable ReadOnly Property ViewName As String
            Get
                Return ""
            End Get
        End Property

        Public Overridable Function CreateView(grid As GridControl) As BaseView
            Return Nothing
        End Function
    End Class

    Partial Public Class GridInfoRegistrator
        Inherits BaseInfoRegistrator

        Public Overrides ReadOnly Property ViewName As String
            Get
                Return "GridView"
            End Get
        End Property

        Public Overrides Function CreateView(grid As GridControl) As BaseView
            Return New DevExpress.XtraGrid.Views.Grid.GridView(grid)
        End Function
    End Class

    Partial Public Class InfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseInfoRegistrator)
    End Class

End Namespace
