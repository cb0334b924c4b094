' Stand-in for DevExpress XtraGrid in-place editing: a column with a repository editor (ColumnEdit) is edited by that editor's control,
' laid over the cell; closing it posts its value to the row (CellValueChanged). Other columns are edited by the DataGridView itself.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Partial Public Class ColumnView

        Private ReadOnly m_editors As New Dictionary(Of RepositoryItem, BaseEdit)
        Private m_inplace As BaseEdit
        Private m_inplaceRow As Integer
        Private m_inplaceCol As GridColumn
        Private m_clickWasCurrent As Boolean

        ' The editor of a cell: the column's ColumnEdit unless a handler gives another.
        Friend Overridable Function EditorFor(rowHandle As Integer, column As GridColumn) As RepositoryItem
            Return column.ColumnEdit
        End Function

        Friend ReadOnly Property InplaceEditor As BaseEdit
            Get
                Return m_inplace
            End Get
        End Property

        ' Called instead of the grid's own editing for cells whose editor is a repository item.
        Private Function TryShowInplace(rowIndex As Integer, column As GridColumn) As Boolean
            Dim ri As RepositoryItem = EditorFor(HandleAt(rowIndex), column)
            If ri Is Nothing OrElse TypeOf ri Is RepositoryItemCheckEdit OrElse rowIndex >= RowCount Then Return False
            Dim g As DataGridView = Dgv
            g.BeginInvoke(New MethodInvoker(Sub() ShowInplace(rowIndex, column, ri)))
            Return True
        End Function

        Private Sub ShowInplace(rowIndex As Integer, column As GridColumn, ri As RepositoryItem)
            If Not IsShown OrElse rowIndex >= RowCount Then Return
            CloseEditor()
            Dim g As DataGridView = Dgv
            Dim dc As DataGridViewColumn = GridColumnOf(column)
            If dc Is Nothing Then Return
            Dim ed As BaseEdit = Nothing
            If Not m_editors.TryGetValue(ri, ed) Then
                ed = ri.CreateEditor()
                m_editors(ri) = ed
                AddHandler ed.KeyDown, AddressOf Inplace_KeyDown
                AddHandler ed.Leave, AddressOf Inplace_Leave
            End If
            Dim r As Rectangle = g.GetCellDisplayRectangle(dc.Index, rowIndex, False)
            If r.Width <= 0 OrElse r.Height <= 0 Then
                Try
                    g.FirstDisplayedScrollingRowIndex = rowIndex
                Catch ex As Exception
                End Try
                r = g.GetCellDisplayRectangle(dc.Index, rowIndex, False)
            End If
            m_inplaceRow = rowIndex
            m_inplaceCol = column
            m_inplace = ed
            m_syncing = True
            Try
                Dim v As Object = GetRowCellValue(rowIndex, column)
                ed.EditValue = If(TypeOf v Is DBNull, Nothing, v)
            Finally
                m_syncing = False
            End Try
            ed.IsModified = False
            If ed.Parent IsNot g Then g.Controls.Add(ed)
            ed.Bounds = New Rectangle(r.X, r.Y, Math.Max(r.Width, 60), Math.Max(r.Height, ed.Height))
            ed.Visible = True
            ed.BringToFront()
            ed.Focus()
        End Sub

        ' Writes the editor's value into the row when it was changed in the editor (typed or picked) and differs from the cell's; an
        ' unchanged editor leaves what code wrote into the row meanwhile (a dialog opened from its button).
        Private Function PostInplace() As Boolean
            If m_inplace Is Nothing OrElse Not m_inplace.IsModified OrElse Not IsValidRowHandle(m_inplaceRow) Then Return True
            Dim v As Object = m_inplace.EditValue
            Dim old As Object = GetRowCellValue(m_inplaceRow, m_inplaceCol)
            Dim same As Boolean = Object.Equals(v, old) OrElse ((v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "")) AndAlso (old Is Nothing OrElse TypeOf old Is DBNull))
            If Not same Then
                Try
                    SetRowCellValue(m_inplaceRow, m_inplaceCol, v)
                Catch ex As Exception
                    Return False
                End Try
            End If
            Return True
        End Function

        Private Sub HideInplace()
            Dim ed As BaseEdit = m_inplace
            If ed Is Nothing Then Return
            m_inplace = Nothing
            Dim hadFocus As Boolean = ed.ContainsFocus
            ed.Visible = False
            If hadFocus AndAlso IsShown Then Dgv.Focus()
        End Sub

        Private Sub Inplace_KeyDown(sender As Object, e As KeyEventArgs)
            If sender IsNot m_inplace Then Return
            Select Case e.KeyCode
                Case Keys.Escape
                    e.Handled = True
                    HideInplace()
                Case Keys.Enter
                    If e.Handled Then Return
                    e.Handled = True : e.SuppressKeyPress = True
                    CloseEditor()
                    EnterKey(New KeyEventArgs(e.KeyData))
                Case Keys.Tab
                    e.Handled = True : e.SuppressKeyPress = True
                    CloseEditor()
                    Dim i As Integer = m_visibleCols.IndexOf(FocusedColumn) + If(e.Shift, -1, 1)
                    If i >= 0 AndAlso i < m_visibleCols.Count Then FocusedColumn = m_visibleCols(i)
            End Select
        End Sub

        Private Sub Inplace_Leave(sender As Object, e As EventArgs)
            If sender Is m_inplace Then CloseEditor()
        End Sub

    End Class

End Namespace
