' Stand-in for DevExpress XtraGrid base views (BaseView, ColumnView): the rows of the data source in view order, focus, selection,
' cell values, sorting and filtering, shown through the GridControl's DataGridView when the view is the grid's main view.
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ScrollVisibility
        Never = 0
        Always = 1
        Auto = 2
    End Enum

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    Public Enum ShowButtonModeEnum
        [Default] = 0
        ShowAlways = 1
        ShowForFocusedRow = 2
        ShowForFocusedCell = 3
        ShowOnlyInEditor = 4
    End Enum

    Partial Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private m_grid As GridControl
        Protected m_updateCount As Integer
        ' The DataGridView that shows this view (the grid's own, or its detail grid), Nothing when not shown.
        Friend m_host As InnerGrid

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ViewCaption As String = ""
        Public Property ViewCaptionHeight As Integer = -1
        Public Property DetailHeight As Integer = 350
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event GotFocus As EventHandler
        Public Event DataSourceChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            m_grid = grid
        End Sub

        Public Property GridControl As GridControl
            Get
                Return m_grid
            End Get
            Set(value As GridControl)
                SetGridControl(value)
            End Set
        End Property

        Friend Sub SetGridControl(grid As GridControl)
            m_grid = grid
        End Sub

        ' True while this view is the one the grid shows.
        Friend ReadOnly Property IsShown As Boolean
            Get
                Return m_host IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' In this stub the count also goes up in BeginUpdate, so this is True during an update as
        ''' well as during BeginInit, while in DevExpress IsLoading reflects only the view's
        ''' initialization.
        ''' </summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return m_updateCount > 0
            End Get
        End Property

        Public Overridable ReadOnly Property IsEditing As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_updateCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Public Overridable Sub BeginUpdate()
            m_updateCount += 1
        End Sub

        Public Overridable Sub EndUpdate()
            m_updateCount = Math.Max(0, m_updateCount - 1)
            If m_updateCount = 0 Then LayoutChanged()
        End Sub

        Public Overridable Sub LayoutChanged()
        End Sub

        Friend Overridable Sub Attach()
        End Sub

        Friend Overridable Sub Detach()
        End Sub

        Public Sub Focus()
            If m_grid IsNot Nothing Then
                m_grid.FocusedView = Me
                If IsShown Then m_host.Focus()
            End If
        End Sub

        Public Sub Invalidate()
            If IsShown Then m_host.Invalidate()
        End Sub

        Public Sub Refresh()
            If IsShown Then m_host.Refresh()
        End Sub

        Protected Overridable Sub RaiseDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub DoDataSourceChanged()
            RaiseDataSourceChanged()
        End Sub

        Friend Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub OnDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub OnKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub OnMouseUp(e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        Friend Sub OnMouseMove(e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub

        Friend Sub OnGotFocus(e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub

    End Class

    ' A focused or selected cell.
    Partial Public Class GridCell
        Public Sub New(rowHandle As Integer, column As GridColumn)
            Me.RowHandle = rowHandle
            Me.Column = column
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
    End Class

    Partial Public Class ColumnViewOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property EditorShowMode As EditorShowMode
        Public Property ImmediateUpdateRowPosition As Boolean = True
        Public Property KeepFocusedRowOnUpdate As Boolean = True
        Public Property AutoSelectAllInEditor As Boolean = True
        Public Property FocusLeaveOnTab As Boolean
    End Class

    Partial Public Class ColumnViewOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    Partial Public Class ColumnViewOptionsView
        Public Property ShowViewCaption As Boolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowButtonMode As ShowButtonModeEnum
    End Class

    Partial Public Class ColumnViewOptionsFilter
        Public Property ColumnFilterPopupMaxRecordsCount As Integer = -1
    End Class

    Partial Public Class ColumnViewOptionsFind
        Public Property HighlightFindResults As Boolean = True
        Public Property ShowCloseButton As Boolean = True
    End Class

    ' The filter the code sets on a view, as a row filter over its source.
    Partial Public Class ViewFilter
        Private ReadOnly m_view As ColumnView
        Friend m_text As String = ""

        Public Sub New(view As ColumnView)
            m_view = view
        End Sub

        ' The filter set by code, and the filter line's text.
        Public ReadOnly Property Count As Integer
            Get
                Return If(m_text = "", 0, 1) + If(m_view.FindText = "", 0, 1)
            End Get
        End Property

        Public Sub Clear()
            If m_view.FindText <> "" Then m_view.ClearFindFilter()
            If m_text = "" Then Return
            m_text = ""
            m_view.ApplySortFilter()
        End Sub

        Public Overrides Function ToString() As String
            Return m_text
        End Function
    End Class

End Namespace
