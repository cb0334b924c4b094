''' <summary>
''' Holds the grid-level settings that AP_clsGridEditor sends with each column save; a new instance
''' starts read-only with filter row, group panel and footer on, counting off, and empty strings.
''' </summary>
Public Class AP_clsGridList
    Public Property GridID As String
    Public Property GridName As String
    Public Property IsReadOnly As Boolean
    Public Property IsCount As Boolean
    Public Property IsFilterRow As Boolean
    Public Property IsGroupPanel As Boolean
    Public Property IsShowFooter As Boolean
    Public Property ColCount As String

    Public Sub New()
        GridID = ""
        GridName = ""
        IsReadOnly = True
        IsCount = False
        IsFilterRow = True
        IsGroupPanel = True
        IsShowFooter = True
        ColCount = ""
    End Sub
End Class
