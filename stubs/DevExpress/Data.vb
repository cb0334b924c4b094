' Stand-in for DevExpress Data: sort, summary and unbound column enums, row event args.
Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum
    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        DateTime = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum
    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum
    Public Enum SummaryMode
        Mixed = 0
        AllRows = 1
        Selection = 2
    End Enum
    Public Enum ColumnSortMode
        [Default] = 0
        Value = 1
        DisplayText = 2
        Custom = 3
    End Enum
    Public Enum ClipboardMode
        [Default] = 0
        PlainText = 1
        Formatted = 2
    End Enum
    Public Enum UnboundSummaryItemType
        Sum = 0
    End Enum
    Public Enum CustomSummaryProcess
        Start = 0
        Calculate = 1
        Finalize = 2
    End Enum

    Public Class RowDeletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle : Me.Row = row
        End Sub
    End Class
    Public Delegate Sub RowDeletedEventHandler(sender As Object, e As RowDeletedEventArgs)

    Public Class RowDeletingEventArgs
        Inherits ComponentModel.CancelEventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle : Me.Row = row
        End Sub
    End Class
    Public Delegate Sub RowDeletingEventHandler(sender As Object, e As RowDeletingEventArgs)

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Action As ComponentModel.CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
        Public Sub New()
            Me.New(ComponentModel.CollectionChangeAction.Refresh, -2147483648)
        End Sub
        Public Sub New(action As ComponentModel.CollectionChangeAction, controllerRow As Integer)
            Me.Action = action : Me.ControllerRow = controllerRow
        End Sub
    End Class
    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

    Public Class CustomSummaryEventArgs
        Inherits EventArgs
        Public Property TotalValue As Object
        Public Property TotalValueReady As Boolean
        ''' <summary>
        ''' FieldValue and the properties after it can be set by any caller in this stub, which
        ''' fills in nothing itself. In DevExpress only TotalValue and TotalValueReady can be set,
        ''' and the grid supplies the rest.
        ''' </summary>
        Public Property FieldValue As Object
        Public Property RowHandle As Integer
        Public Property SummaryProcess As CustomSummaryProcess
        Public Property Item As Object
        Public Property GroupRowHandle As Integer
        Public Property GroupLevel As Integer
        Public ReadOnly Property IsGroupSummary As Boolean
            Get
                Return GroupRowHandle <> 0
            End Get
        End Property
        Public ReadOnly Property IsTotalSummary As Boolean
            Get
                Return GroupRowHandle = 0
            End Get
        End Property
    End Class
    Public Delegate Sub CustomSummaryEventHandler(sender As Object, e As CustomSummaryEventArgs)
End Namespace
