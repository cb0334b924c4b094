' Loads the help table into a DataTable behind a BindingSource, and sends tree moves, saves and
' deletes to stored procedures through the shared JS_Common.JS_SVR command object. Each call
' resets that object's command type, text and parameters before using it, because it is shared.
' HelpLoad must run before HelpSave or HelpPosition, since both read the binding's current
' position.
Imports Welvotro.Libs

Public Class AD_clsHelp
    Property HelpData As New DataTable
    Property HelpBind As New BindingSource
    ''' <summary>
    ''' Help folder under the application directory; it ends in a backslash, so a file name can be
    ''' appended with plain concatenation.
    ''' </summary>
    Property Path As String = My.Application.Info.DirectoryPath & "\Help\"

    Public Sub New()

    End Sub

    Public Sub HelpLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM AD_tblHelp ORDER BY iRow"
            .SqlParaClear()
            ' This replaces the table instance rather than refilling it, which is why the binding
            ' source is pointed at it again on the next line.
            HelpData = .ReturnDataTable()
            HelpBind.DataSource = HelpData
        End With
    End Sub

    Public Function HelpTree(ByVal iRowID As Integer, ByVal pRowID As Integer, ByVal iRow As Integer) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spHelp_Tree"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@pRowID", pRowID)
            .SqlParaAdd("@iRow", iRow)
            Return .ExecNonQuery()
        End With
    End Function

    Public Function HelpSave(ByVal iRowID As Integer, ByVal pRowID As Integer, ByVal Name As String, ByVal PdfFile As String) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spHelp_Save"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            .SqlParaAdd("@pRowID", pRowID)
            .SqlParaAdd("@Name", Name)
            .SqlParaAdd("@PdfFile", PdfFile)
            .SqlParaAdd("@CreatorID", JS_Common.JS_LoginID)
            ' The order comes from the binding's zero-based position: position 0 sends 1, and an
            ' empty list (position -1) sends 0.
            .SqlParaAdd("@iRow", HelpBind.Position + 1)
            Return .ExecNonQuery()
        End With
    End Function

    Public Function HelpDel(ByVal iRowID As Integer) As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AD_spHelp_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", iRowID)
            Return .ExecNonQuery()
        End With
    End Function

    Public Function HelpPosition() As DataRow
        ' Position is -1 when nothing is current, so a detached row with the table's columns is
        ' returned instead of indexing out of range.
        If HelpBind.Position < 0 Then
            Return HelpData.NewRow()
        Else
            Return HelpData.Rows(HelpBind.Position)
        End If
    End Function
End Class
