''' <summary>The check-box columns that the designers list for the grid (ColumnCheck).</summary>
Partial Class JS_GridView
    <System.ComponentModel.Browsable(False)> Public Property ColumnCheck As New System.Collections.ObjectModel.Collection(Of String)
End Class
