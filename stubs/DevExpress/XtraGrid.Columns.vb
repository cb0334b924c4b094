' Stand-in for DevExpress XtraGrid columns (GridColumn, its collection, options and sort info): plain objects that the views read.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Data

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum AutoFilterCondition
        [Default] = 0
        [Like] = 1
        Equals = 2
        Contains = 3
        BeginsWith = 4
    End Enum

    Public Enum ColumnFilterMode
        Value = 0
        DisplayText = 1
    End Enum

    Partial Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    Partial Public Class GridColumnImageOptions
        Public Property Image As System.Drawing.Image
        Public Property ImageIndex As Integer = -1
        Public Property Alignment As System.Drawing.StringAlignment
    End Class

    Partial Public Class OptionsColumnFilter
        Public Property AutoFilterCondition As AutoFilterCondition
        Public Property AllowFilter As Boolean = True
    End Class

    Partial Public Class GridColumn
        Inherits Component

        Friend m_view As DevExpress.XtraGrid.Views.Base.ColumnView
        Private m_visible As Boolean = False
        Private m_pendingIndex As Integer = -1
        Private m_width As Integer = 75
        Private m_caption As String = ""
        Private m_fieldName As String = ""
        Private m_sortOrder As ColumnSortOrder = ColumnSortOrder.None
        Private m_groupIndex As Integer = -1

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property UnboundType As UnboundColumnType = UnboundColumnType.Bound
        Public Property Fixed As FixedStyle
        Public Property FilterMode As ColumnFilterMode
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property SortIndex As Integer = -1
        Public Property ShowButtonMode As DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum
        Public Property ShowUnboundExpressionMenu As Boolean
        Public ReadOnly Property ImageOptions As New GridColumnImageOptions
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection(Me)

        Public Property FieldName As String
            Get
                Return m_fieldName
            End Get
            Set(value As String)
                m_fieldName = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return m_caption
            End Get
            Set(value As String)
                m_caption = If(value, "")
                Changed()
            End Set
        End Property

        ' The caption shown in the header: the field name when no caption is given.
        Public ReadOnly Property GetCaption As String
            Get
                Return If(m_caption = "", m_fieldName, m_caption)
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return m_width
            End Get
            Set(value As Integer)
                m_width = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                If m_view IsNot Nothing Then Return m_view.m_visibleCols.Contains(Me)
                Return m_visible
            End Get
            Set(value As Boolean)
                If m_view Is Nothing Then
                    m_visible = value
                    If value AndAlso m_pendingIndex < 0 Then m_pendingIndex = Integer.MaxValue
                    If Not value Then m_pendingIndex = -1
                    Return
                End If
                If value = Visible Then Return
                If value Then m_view.m_visibleCols.Add(Me) Else m_view.m_visibleCols.Remove(Me)
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                If m_view IsNot Nothing Then Return m_view.m_visibleCols.IndexOf(Me)
                Return If(m_visible, m_pendingIndex, -1)
            End Get
            Set(value As Integer)
                If m_view Is Nothing Then
                    m_pendingIndex = value
                    m_visible = value >= 0
                    Return
                End If
                m_view.m_visibleCols.Remove(Me)
                If value >= 0 Then m_view.m_visibleCols.Insert(Math.Min(value, m_view.m_visibleCols.Count), Me)
                Changed()
            End Set
        End Property

        ' Called by the collection when the column joins a view: the visibility set before takes effect there.
        Friend Sub Attach(view As DevExpress.XtraGrid.Views.Base.ColumnView)
            m_view = view
            If m_visible AndAlso Not view.m_visibleCols.Contains(Me) Then
                view.m_visibleCols.Insert(Math.Min(Math.Max(m_pendingIndex, 0), view.m_visibleCols.Count), Me)
            End If
        End Sub

        Friend Sub Detach()
            If m_view Is Nothing Then Return
            m_visible = Visible : m_pendingIndex = VisibleIndex
            m_view.m_visibleCols.Remove(Me)
            m_view = Nothing
        End Sub

        Public Property SortOrder As ColumnSortOrder
            Get
                Return m_sortOrder
            End Get
            Set(value As ColumnSortOrder)
                m_sortOrder = value
                If value = ColumnSortOrder.None Then SortIndex = -1 Else If SortIndex < 0 AndAlso m_view IsNot Nothing Then SortIndex = m_view.NextSortIndex(Me)
                If m_view IsNot Nothing Then m_view.ApplySortFilter()
            End Set
        End Property

        Public Property GroupIndex As Integer
            Get
                Return m_groupIndex
            End Get
            Set(value As Integer)
                m_groupIndex = value
                If value >= 0 AndAlso m_sortOrder = ColumnSortOrder.None Then m_sortOrder = ColumnSortOrder.Ascending
                If m_view IsNot Nothing Then m_view.ApplySortFilter()
            End Set
        End Property

        Public ReadOnly Property View As DevExpress.XtraGrid.Views.Base.ColumnView
            Get
                Return m_view
            End Get
        End Property

        ''' <summary>
        ''' With no ColumnEdit set, this gives Nothing in this stub, whereas DevExpress gives the
        ''' default editor for the column's type.
        ''' </summary>
        Public ReadOnly Property RealColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return ColumnEdit
            End Get
        End Property

        Public ReadOnly Property [ReadOnly] As Boolean
            Get
                Return OptionsColumn.ReadOnly
            End Get
        End Property

        ' The type of the bound field, or the type that UnboundType names.
        Public ReadOnly Property ColumnType As Type
            Get
                If m_view IsNot Nothing Then
                    Dim pd As PropertyDescriptor = m_view.FieldDescriptor(m_fieldName)
                    If pd IsNot Nothing Then Return pd.PropertyType
                End If
                Select Case UnboundType
                    Case UnboundColumnType.Integer : Return GetType(Integer)
                    Case UnboundColumnType.Decimal : Return GetType(Decimal)
                    Case UnboundColumnType.DateTime : Return GetType(DateTime)
                    Case UnboundColumnType.Boolean : Return GetType(Boolean)
                    Case Else : Return GetType(String)
                End Select
            End Get
        End Property

        ' The first summary item, as the footer shows it.
        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem())
                Return Summary(0)
            End Get
        End Property

        ' The footer text of the first summary.
        Public ReadOnly Property SummaryText As String
            Get
                If Summary.Count = 0 Then Return ""
                Return Summary(0).GetDisplayText(Summary(0).SummaryValue)
            End Get
        End Property

        Public Sub BestFit()
            If m_view IsNot Nothing Then m_view.BestFitColumn(Me)
        End Sub

        Private Sub Changed()
            If m_view IsNot Nothing Then m_view.ColumnsChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption
        End Function
    End Class

    Partial Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly m_view As DevExpress.XtraGrid.Views.Base.ColumnView

        Public Sub New(view As DevExpress.XtraGrid.Views.Base.ColumnView)
            m_view = view
        End Sub

        ' By field name first, then by column name; Nothing when neither fits.
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return If(ColumnByFieldName(fieldName), ColumnByName(fieldName))
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c As GridColumn In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Function ColumnByName(name As String) As GridColumn
            For Each c As GridColumn In Me
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Overloads Function Add() As GridColumn
            Dim c As New GridColumn()
            Add(c)
            Return c
        End Function

        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn() With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Function AddVisible(fieldName As String, Optional caption As String = Nothing) As GridColumn
            Dim c As GridColumn = AddField(fieldName)
            If caption IsNot Nothing Then c.Caption = caption
            c.Visible = True
            Return c
        End Function

        Public Sub AddRange(columns As GridColumn())
            m_view.BeginUpdate()
            For Each c As GridColumn In columns
                Add(c)
            Next
            m_view.EndUpdate()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            If item.View IsNot Nothing AndAlso item.View IsNot m_view Then item.View.Columns.Remove(item)
            MyBase.InsertItem(index, item)
            item.Attach(m_view)
            m_view.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c As GridColumn = Me(index)
            MyBase.RemoveItem(index)
            c.Detach()
            m_view.ColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c As GridColumn In Me
                c.Detach()
            Next
            MyBase.ClearItems()
            m_view.ColumnsChanged()
        End Sub
    End Class

    Partial Public Class GridColumnReadOnlyCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of GridColumn)

        Public Sub New(list As IList(Of GridColumn))
            MyBase.New(list)
        End Sub

        ' Past the end gives Nothing, as the callers walk forward until Nothing.
        Default Public Overloads ReadOnly Property Item(index As Integer) As GridColumn
            Get
                If index < 0 OrElse index >= Count Then Return Nothing
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    Partial Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
        Public Property Column As GridColumn
        Public Property SortOrder As ColumnSortOrder
    End Class

    Partial Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)

        Private ReadOnly m_view As DevExpress.XtraGrid.Views.Base.ColumnView

        Public Sub New(view As DevExpress.XtraGrid.Views.Base.ColumnView)
            m_view = view
        End Sub

        ' The first groupCount entries group the view; every entry sorts it, in order.
        Public Sub AddRange(sortInfos As GridColumnSortInfo(), Optional groupCount As Integer = 0)
            m_view.BeginUpdate()
            For Each s As GridColumnSortInfo In sortInfos
                Add(s)
            Next
            Dim g As Integer = 0
            For i As Integer = 0 To Count - 1
                If Me(i).Column Is Nothing Then Continue For
                Me(i).Column.SortIndex = i
                Me(i).Column.SortOrder = Me(i).SortOrder
                If i < groupCount Then Me(i).Column.GroupIndex = g : g += 1
            Next
            m_view.EndUpdate()
        End Sub
    End Class

    Partial Public Class TileViewColumn
        Inherits GridColumn
    End Class

End Namespace
