' Stand-in for DevExpress XtraGrid event arguments and handlers: the values the views hand to the code's handlers.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
    Public Delegate Sub RowDeletedEventHandler(sender As Object, e As DevExpress.Data.RowDeletedEventArgs)
    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)
    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)
    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(focusedRowHandle As Integer)
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, row As Object, value As Object, isGetData As Boolean)
            Me.Column = column
            Me.Row = row
            Me.Value = value
            Me.IsGetData = isGetData
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Row As Object
        Public Property Value As Object
        Public ReadOnly Property IsGetData As Boolean
    End Class

    Public Class CustomDrawEventArgs
        Inherits EventArgs
        Friend DefaultDrawAction As Action
        Public Sub New(appearance As AppearanceObject)
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
        Public Property Bounds As Rectangle
        Public Property Graphics As Graphics
        Public Property Cache As DevExpress.Utils.Drawing.GraphicsCache

        ' Draws the element as it would be drawn without the handler; later drawing goes on top.
        Public Sub DefaultDraw()
            ' When no draw action is set, nothing is drawn here, yet Handled still turns true;
            ' DevExpress always paints the default element at this call.
            If DefaultDrawAction IsNot Nothing Then DefaultDrawAction()
            Handled = True
        End Sub
    End Class

    ' A cell about to be shown: handlers change its appearance or text.
    Public Class RowCellCustomDrawEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, displayText As String, appearance As AppearanceObject)
            MyBase.New(appearance)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String

        ' The cell being drawn: its row, column and appearance.
        Public ReadOnly Property Cell As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo
            Get
                Return New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo(RowHandle, Column, Appearance)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)
    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)
    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)
    Public Delegate Sub FooterCellCustomDrawEventHandler(sender As Object, e As FooterCellCustomDrawEventArgs)
    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)
    Public Delegate Sub ColumnHeaderCustomDrawEventHandler(sender As Object, e As ColumnHeaderCustomDrawEventArgs)
    Public Delegate Sub RowHeightEventHandler(sender As Object, e As RowHeightEventArgs)
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)
    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)
    Public Delegate Sub CustomMasterRowEventHandler(sender As Object, e As CustomMasterRowEventArgs)

    Public Class RowClickEventArgs
        Inherits DevExpress.Utils.DXMouseEventArgs
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer, rowHandle As Integer, hitInfo As ViewInfo.GridHitInfo)
            MyBase.New(button, clicks, x, y, delta)
            Me.RowHandle = rowHandle
            Me.HitInfo = hitInfo
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo
    End Class

    Public Class RowCellClickEventArgs
        Inherits RowClickEventArgs
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer, rowHandle As Integer, column As GridColumn, cellValue As Object, hitInfo As ViewInfo.GridHitInfo)
            MyBase.New(button, clicks, x, y, delta, rowHandle, hitInfo)
            Me.Column = column
            Me.CellValue = cellValue
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As AppearanceObject
    End Class

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
    End Class

    Public Class FooterCellCustomDrawEventArgs
        Inherits DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
        Public Sub New(column As GridColumn, value As Object, appearance As AppearanceObject)
            MyBase.New(appearance)
            Me.Column = column
            Me.Info = New ViewInfo.GridFooterCellInfoArgs() With {.Value = value}
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Info As ViewInfo.GridFooterCellInfoArgs
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
        Public Sub New(rowHandle As Integer)
            MyBase.New(New AppearanceObject())
            Me.RowHandle = rowHandle
            Info = New ViewInfo.IndicatorObjectInfoArgs(Appearance)
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As ViewInfo.IndicatorObjectInfoArgs
    End Class

    Public Class ColumnHeaderCustomDrawEventArgs
        Inherits DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs
        Public Sub New(column As GridColumn, appearance As AppearanceObject)
            MyBase.New(appearance)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Info As New DevExpress.XtraGrid.Drawing.GridColumnInfoArgs
        Public ReadOnly Property Painter As New DevExpress.XtraGrid.Drawing.HeaderObjectPainter
    End Class

    Public Class RowHeightEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, rowHeight As Integer)
            Me.RowHandle = rowHandle
            Me.RowHeight = rowHeight
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property RowHeight As Integer
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(menuType As GridMenuType, menu As DevExpress.XtraGrid.Menu.GridViewMenu, hitInfo As ViewInfo.GridHitInfo, point As Point)
            Me.MenuType = menuType
            Me.Menu = menu
            Me.HitInfo = hitInfo
            Me.Point = point
        End Sub
        Public ReadOnly Property MenuType As GridMenuType
        Public Property Menu As DevExpress.XtraGrid.Menu.GridViewMenu
        Public ReadOnly Property HitInfo As ViewInfo.GridHitInfo
        Public ReadOnly Property Point As Point
        Public Property Allow As Boolean = True
    End Class

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, repositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = repositoryItem
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class

    Public Class CustomMasterRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, relationIndex As Integer)
            Me.RowHandle = rowHandle
            Me.RelationIndex = relationIndex
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property RelationIndex As Integer
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Enum GridHitTest
        None = 0
        RowCell = 1
        Row = 2
        RowIndicator = 3
        Column = 4
        ColumnPanel = 5
        GroupPanel = 6
        Footer = 7
        RowFooter = 8
        EmptyRow = 9
        RowDetail = 10
        Band = 11
        BandPanel = 12
    End Enum

    ' What a point of a grid falls on.
    Partial Public Class GridHitInfo
        Public Property HitTest As GridHitTest = GridHitTest.None
        Public Property RowHandle As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property Band As DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Public Property FooterCell As GridFooterCellInfoArgs

        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property

        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class

    Partial Public Class GridCellInfo
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
    End Class

    Partial Public Class GridFooterCellInfoArgs
        Public Property Value As Object
        Public Property DisplayText As String = ""
        Public Property SummaryItem As DevExpress.XtraGrid.GridSummaryItem
        Public Property Column As GridColumn
    End Class

    ' The row indicator cell: handlers set the text it shows.
    Partial Public Class IndicatorObjectInfoArgs
        Public Sub New(appearance As AppearanceObject)
            Me.Appearance = appearance
        End Sub
        Public Property DisplayText As String
        Public Property ImageIndex As Integer = -1
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Bounds As Rectangle
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Drawing

    ' A column header as the header painter draws it.
    Partial Public Class GridColumnInfoArgs
        Public ReadOnly Property InnerElements As New List(Of Object)
        Public Property Bounds As Rectangle
        Public Property Caption As String = ""
    End Class

    ' Draws the header as the DataGridView would.
    Partial Public Class HeaderObjectPainter
        Friend DrawAction As Action
        ''' <summary>
        ''' The info argument is ignored in this stub and only a draw action set beforehand runs,
        ''' whereas the DevExpress painter draws the header from the info it is given.
        ''' </summary>
        Public Sub DrawObject(info As Object)
            If DrawAction IsNot Nothing Then DrawAction()
        End Sub
    End Class

End Namespace
