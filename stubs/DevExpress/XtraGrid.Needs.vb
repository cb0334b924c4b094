' Stand-in for DevExpress: types of other areas that the grid refers to, declared here until their owner writes them.
Namespace DevExpress.XtraEditors.TableLayout
    ' The rows, columns and spans of a tile's table layout: kept as settings.
    Partial Public Class TableColumnDefinition
        Public Property Length As Double
    End Class

    Partial Public Class TableRowDefinition
        Public Property Length As Double
    End Class

    Partial Public Class TableSpan
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property RowSpan As Integer = 1
        Public Property ColumnSpan As Integer = 1
    End Class
End Namespace
