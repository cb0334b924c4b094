' Loads a pivot grid's field layout from the database and attaches a right-click menu to the grid.
' Set PivotID and PivotGrid before calling PivotLayout. It calls the stored procedure with the ID,
' clears the grid's fields, builds one field per returned row, and then rebuilds the menu. The
' edit and print-preview items are handled here, and any other item is passed to the owner through
' the MenuClick event.
Option Compare Text
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils
Imports Welvotro.Libs.JS_Common
Imports Welvotro.Libs.JS_Funs

Public Class AP_PivotLayout
    Public Property PivotID As String
    Public Property PivotGrid As PivotGridControl
    ''' <summary>
    ''' Each PivotLayout call replaces this table; its rows supply the columns that CreateField
    ''' reads.
    ''' </summary>
    Private Property DataDetail As DataTable = New DataTable
    Private Property ContextMenuStrip1 As ContextMenuStrip = New ContextMenuStrip
    Public Event MenuClick As OnMenuClick
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Calling this again replaces the layout instead of adding to it, because the grid's fields
    ''' are cleared and the menu is rebuilt.
    ''' </summary>
    Public Sub PivotLayout()
        With JS_SVR
            .SqlCmdType = CommandType.StoredProcedure : .SqlText = "AP_spPivotGrid_Get"
            .SqlParaClear()
            .SqlParaAdd("@PivotID", PivotID)
            DataDetail = .ReturnDataTable
        End With
        PivotGrid.Fields.Clear()
        For Each Row As DataRow In DataDetail.Rows
            CreateField(Row)
        Next
        CreateMenu()
    End Sub

    Private Sub CreateField(_Row As DataRow)
        ' FieldID and PivotArea come straight from the row, so a missing column or an
        ' unconvertible value raises an error here.
        Dim F As PivotGridField = New PivotGridField(_Row("FieldID"), _Row("PivotArea"))
        With F
            .Caption = _Row("FieldName")
            .Width = _Row("FieldWidth")
            .Visible = _Row("IsVisible")
            ' Types 1 and 2 get a numeric format built from FieldFormat, and type 3 gets the short
            ' date pattern "d". Type 4 and any other value keep the grid's default format.
            Select Case _Row("FieldType")
                Case 1%, 2%
                    .CellFormat.FormatType = FormatType.Numeric : .CellFormat.FormatString = JS_FormatStr(_Row("FieldFormat"))
                Case 3%
                    .CellFormat.FormatType = FormatType.DateTime : .CellFormat.FormatString = "d"
                Case 4%
            End Select
        End With
        PivotGrid.Fields.Add(F)
    End Sub

    Private Sub CreateMenu()
        ' The Tag keeps the PivotID in effect when the menu was built, and the editor opened from
        ' the menu receives that ID.
        ContextMenuStrip1.Tag = PivotID
        ' Clearing the items stops a repeated PivotLayout call from adding duplicate entries.
        ContextMenuStrip1.Items.Clear()
        Dim mnuEdit = New ToolStripMenuItem, mnuXls = New ToolStripMenuItem, mnuPrint = New ToolStripMenuItem
        With mnuEdit
            .Name = "mnuEdit" : .Text = "Biên tập Pivot Grid"
        End With
        With mnuPrint
            .Name = "mnuPrt" : .Text = "Xem/In"
        End With
        With mnuXls
            .Name = "mnuXls" : .Text = "Xuất ra Excel"
        End With
        AddHandler mnuEdit.Click, AddressOf Menu_Click
        AddHandler mnuPrint.Click, AddressOf Menu_Click
        AddHandler mnuXls.Click, AddressOf Menu_Click
        ContextMenuStrip1.Items.Add(mnuEdit)
        ContextMenuStrip1.Items.Add(mnuPrint)
        ContextMenuStrip1.Items.Add(mnuXls)

        ContextMenuStrip1.Visible = JS_IsWelvotro
        PivotGrid.ContextMenuStrip = ContextMenuStrip1
        ContextMenuStrip1.Hide()
    End Sub

    Private Sub Menu_Click(sender As Object, e As EventArgs)
        ' The case is chosen by the Name set in CreateMenu. "mnuXls" has no case of its own, so it
        ' reaches Case Else and export is left to the MenuClick subscriber.
        Select Case sender.Name
            Case "mnuEdit"
                ' The editor is modal and is disposed when it closes. It receives the grid object
                ' itself.
                Using F = New AP_frmPivotGridEditor
                    With F
                        .PivotID = ContextMenuStrip1.Tag
                        .PivotGrid = PivotGrid
                        .ShowDialog()
                    End With
                End Using
            Case "mnuPrt"
                PivotGrid.ShowPrintPreview()
            Case Else
                RaiseEvent MenuClick(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' The signature matches EventHandler, so sender is the clicked menu item.
    ''' </summary>
    Public Delegate Sub OnMenuClick(sender As Object, e As EventArgs)
End Class
