' Stand-in for DevExpress XtraGrid banded, card, tile and layout views: they show their rows as the grid view does
' (a banded view lists its columns band by band); bands, cards and tiles are kept as settings.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.BandedGrid

    ' A band: a caption over some columns, with child bands.
    Partial Public Class GridBand
        Inherits Component

        Friend m_view As BandedGridView
        Friend m_parent As GridBand
        Private m_visible As Boolean = True
        Private m_caption As String = ""

        Public Property Caption As String
            Get
                Return m_caption
            End Get
            Set(value As String)
                m_caption = If(value, "")
                Changed()
            End Set
        End Property
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer = 20
        Public Property RowCount As Integer = 1
        Public Property AutoFillDown As Boolean
        Public Property Fixed As FixedStyle
        Public Property ToolTip As String = ""
        Public ReadOnly Property Columns As BandedGridColumnCollection
        Public ReadOnly Property Children As GridBandCollection

        Public Sub New()
            Columns = New BandedGridColumnCollection(Me)
            Children = New GridBandCollection(Nothing, Me)
        End Sub

        Public ReadOnly Property View As BandedGridView
            Get
                If m_view Is Nothing AndAlso m_parent IsNot Nothing Then Return m_parent.View
                Return m_view
            End Get
        End Property

        Public ReadOnly Property ParentBand As GridBand
            Get
                Return m_parent
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Dim owner As GridBandCollection = OwnerCollection()
                If owner Is Nothing OrElse Not m_visible Then Return -1
                Return owner.Where(Function(b) b.Visible).ToList().IndexOf(Me)
            End Get
            Set(value As Integer)
                Dim owner As GridBandCollection = OwnerCollection()
                m_visible = value >= 0
                If owner IsNot Nothing AndAlso value >= 0 AndAlso owner.Contains(Me) Then
                    owner.MoveTo(Math.Min(value, owner.Count - 1), Me)
                End If
                Changed()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Dim owner As GridBandCollection = OwnerCollection()
                Return If(owner Is Nothing, -1, owner.IndexOf(Me))
            End Get
        End Property

        Private Function OwnerCollection() As GridBandCollection
            If m_parent IsNot Nothing Then Return m_parent.Children
            If m_view IsNot Nothing Then Return m_view.Bands
            Return Nothing
        End Function

        ' Shown when it and all its parents are shown.
        Friend ReadOnly Property ReallyVisible As Boolean
            Get
                Return m_visible AndAlso (m_parent Is Nothing OrElse m_parent.ReallyVisible)
            End Get
        End Property

        Friend Sub Changed()
            If View IsNot Nothing Then View.ColumnsChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Partial Public Class GridBandCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridBand)

        Private ReadOnly m_view As BandedGridView
        Private ReadOnly m_parent As GridBand

        Public Sub New(view As BandedGridView, parent As GridBand)
            m_view = view
            m_parent = parent
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As GridBand
            Get
                For Each b As GridBand In Me
                    If String.Equals(b.Name, name, StringComparison.OrdinalIgnoreCase) Then Return b
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Function Add() As GridBand
            Dim b As New GridBand()
            Add(b)
            Return b
        End Function

        Public Sub AddRange(bands As GridBand())
            For Each b As GridBand In bands
                Add(b)
            Next
        End Sub

        Public Sub MoveTo(newIndex As Integer, band As GridBand)
            Dim i As Integer = IndexOf(band)
            If i < 0 OrElse i = newIndex Then Return
            MyBase.RemoveItem(i)
            MyBase.InsertItem(Math.Min(newIndex, Count), band)
            band.Changed()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridBand)
            MyBase.InsertItem(index, item)
            item.m_view = m_view
            item.m_parent = m_parent
            item.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim b As GridBand = Me(index)
            MyBase.RemoveItem(index)
            b.Changed()
            b.m_view = Nothing : b.m_parent = Nothing
        End Sub

        Protected Overrides Sub ClearItems()
            Dim v As BandedGridView = If(m_view, If(m_parent Is Nothing, Nothing, m_parent.View))
            For Each b As GridBand In Me
                b.m_view = Nothing : b.m_parent = Nothing
            Next
            MyBase.ClearItems()
            If v IsNot Nothing Then v.ColumnsChanged()
        End Sub
    End Class

    Partial Public Class BandedGridColumn
        Inherits GridColumn

        Friend m_band As GridBand
        Public Property RowIndex As Integer
        ' The place among the band's shown columns; setting it moves the column there.
        Public Property ColVIndex As Integer
            Get
                If m_band Is Nothing OrElse Not Visible Then Return -1
                Return m_band.Columns.Where(Function(c) c.Visible).ToList().IndexOf(Me)
            End Get
            Set(value As Integer)
                If m_band Is Nothing OrElse value < 0 Then Return
                Dim rest = m_band.Columns.Where(Function(c) c IsNot Me).ToList()
                Dim shown = rest.Where(Function(c) c.Visible).ToList()
                m_band.Columns.MoveTo(If(value < shown.Count, rest.IndexOf(shown(value)), rest.Count), Me)
            End Set
        End Property
        Public Property AutoFillDown As Boolean
        Public Property RowCount As Integer = 1

        Public Property OwnerBand As GridBand
            Get
                Return m_band
            End Get
            Set(value As GridBand)
                If value Is m_band Then Return
                If m_band IsNot Nothing Then m_band.Columns.Remove(Me)
                If value IsNot Nothing Then value.Columns.Add(Me)
            End Set
        End Property
    End Class

    ' The columns of one band, in their order.
    Partial Public Class BandedGridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of BandedGridColumn)

        Private ReadOnly m_band As GridBand

        Public Sub New(band As GridBand)
            m_band = band
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As BandedGridColumn
            Get
                For Each c As BandedGridColumn In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(columns As BandedGridColumn())
            For Each c As BandedGridColumn In columns
                Add(c)
            Next
        End Sub

        Public Sub MoveTo(newIndex As Integer, column As BandedGridColumn)
            Dim i As Integer = IndexOf(column)
            If i < 0 Then Return
            MyBase.RemoveItem(i)
            MyBase.InsertItem(Math.Min(newIndex, Count), column)
            m_band.Changed()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BandedGridColumn)
            If item.m_band IsNot Nothing AndAlso item.m_band IsNot m_band Then item.m_band.Columns.Remove(item)
            MyBase.InsertItem(index, item)
            item.m_band = m_band
            Dim v As BandedGridView = m_band.View
            If v IsNot Nothing AndAlso item.View Is Nothing Then v.Columns.Add(item)
            m_band.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c As BandedGridColumn = Me(index)
            MyBase.RemoveItem(index)
            c.m_band = Nothing
            m_band.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c As BandedGridColumn In Me
                c.m_band = Nothing
            Next
            MyBase.ClearItems()
            m_band.Changed()
        End Sub
    End Class

    ' A grid view whose columns sit under bands: shown band by band, a column in a hidden band is hidden.
    Partial Public Class BandedGridView
        Inherits GridView

        Public ReadOnly Property Bands As GridBandCollection

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ownerGrid As GridControl)
            MyBase.New(ownerGrid)
            Bands = New GridBandCollection(Me, Nothing)
        End Sub

        ' Every band, parents before children.
        Friend Function AllBands() As List(Of GridBand)
            Dim l As New List(Of GridBand)
            Dim walk As Action(Of GridBandCollection) = Nothing
            walk = Sub(bc As GridBandCollection)
                       For Each b As GridBand In bc
                           l.Add(b)
                           walk(b.Children)
                       Next
                   End Sub
            walk(Bands)
            Return l
        End Function

        ' The shown columns: band by band (leaf bands in order), each band's columns in order.
        Public Overrides Sub LayoutChanged()
            If Bands IsNot Nothing AndAlso Bands.Count > 0 AndAlso m_updateCount = 0 Then
                Dim order As New List(Of GridColumn), all As List(Of GridBand) = AllBands()
                For Each b As GridBand In all
                    If Not b.ReallyVisible Then Continue For
                    For Each c As BandedGridColumn In b.Columns
                        If m_visibleCols.Contains(c) Then order.Add(c)
                    Next
                Next
                For Each c As GridColumn In m_visibleCols
                    ' A column of a band not yet in the view stays until its band comes.
                    If Not TypeOf c Is BandedGridColumn OrElse Not all.Contains(CType(c, BandedGridColumn).OwnerBand) Then order.Add(c)
                Next
                If Not order.SequenceEqual(m_visibleCols) Then
                    m_visibleCols.Clear()
                    m_visibleCols.AddRange(order)
                End If
            End If
            MyBase.LayoutChanged()
        End Sub

        Friend Overrides Function HeaderTextOf(c As GridColumn) As String
            Dim bc As BandedGridColumn = TryCast(c, BandedGridColumn)
            If bc Is Nothing OrElse bc.OwnerBand Is Nothing Then Return c.GetCaption
            Dim parts As New List(Of String)
            Dim b As GridBand = bc.OwnerBand
            While b IsNot Nothing
                If b.Caption <> "" Then parts.Insert(0, b.Caption)
                b = b.ParentBand
            End While
            parts.Add(c.GetCaption)
            Return String.Join(" / ", parts)
        End Function

    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Card

    Partial Public Class CardOptionsView
        Inherits ColumnViewOptionsView
        Public Property ShowQuickCustomizeButton As Boolean = True
    End Class

    Partial Public Class CardViewAppearances
        Public ReadOnly Property Card As New AppearanceObject
        Public ReadOnly Property CardCaption As New AppearanceObject
        Public ReadOnly Property FieldValue As New AppearanceObject
        Public ReadOnly Property FocusedCardCaption As New AppearanceObject
    End Class

    Partial Public Class CardOptionsBehavior
        Inherits ColumnViewOptionsBehavior
        Public Property AutoHorzWidth As Boolean
        Public Property FieldAutoHeight As Boolean
    End Class

    Public Delegate Sub CardCaptionCustomDrawEventHandler(sender As Object, e As CardCaptionCustomDrawEventArgs)

    Public Class CardCaptionCustomDrawEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            MyBase.New(appearance)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property CardCaption As String = ""
    End Class

    ' A view of cards: shown as rows of fields.
    Partial Public Class CardView
        Inherits ColumnView

        Public Property CardWidth As Integer = 200
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public ReadOnly Property Appearance As New CardViewAppearances
        Public Event CustomDrawCardCaption As CardCaptionCustomDrawEventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ownerGrid As GridControl)
            MyBase.New(ownerGrid)
        End Sub

        Protected Overrides Function CreateOptionsView() As ColumnViewOptionsView
            Return New CardOptionsView()
        End Function

        Protected Overrides Function CreateOptionsBehavior() As ColumnViewOptionsBehavior
            Return New CardOptionsBehavior()
        End Function

        Public Shadows ReadOnly Property OptionsBehavior As CardOptionsBehavior
            Get
                Return DirectCast(MyBase.OptionsBehavior, CardOptionsBehavior)
            End Get
        End Property

        Public Shadows ReadOnly Property OptionsView As CardOptionsView
            Get
                Return DirectCast(MyBase.OptionsView, CardOptionsView)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Tile

    Partial Public Class TileViewItemElement
        Public Property Column As GridColumn
        Public Property Text As String = ""
        Public Property TextAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property ImageAlignment As DevExpress.XtraEditors.TileItemContentAlignment
        Public Property ImageScaleMode As DevExpress.XtraEditors.TileItemImageScaleMode
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property TextLocation As Point
        Public Property Name As String = ""
        Public ReadOnly Property Appearance As New TileViewElementAppearances
    End Class

    Partial Public Class TileViewElementAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Selected As New AppearanceObject
        Public ReadOnly Property Focused As New AppearanceObject
    End Class

    Partial Public Class TileViewOptionsTiles
        Public Property RowCount As Integer
        Public Property ColumnCount As Integer
        Public Property ItemSize As Size = New Size(248, 120)
        Public Property Padding As Padding
        Public Property Orientation As Orientation
        Public Property LayoutMode As Integer
    End Class

    Partial Public Class TileView
        Inherits ColumnView

        Public ReadOnly Property OptionsTiles As New TileViewOptionsTiles
        Public ReadOnly Property TileTemplate As New List(Of TileViewItemElement)
        Public ReadOnly Property TileRows As New List(Of DevExpress.XtraEditors.TableLayout.TableRowDefinition)
        Public ReadOnly Property TileColumns As New List(Of DevExpress.XtraEditors.TableLayout.TableColumnDefinition)
        Public ReadOnly Property TileSpans As New List(Of DevExpress.XtraEditors.TableLayout.TableSpan)

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ownerGrid As GridControl)
            MyBase.New(ownerGrid)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Layout

    Partial Public Class LayoutView
        Inherits ColumnView

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ownerGrid As GridControl)
            MyBase.New(ownerGrid)
        End Sub
    End Class

End Namespace

