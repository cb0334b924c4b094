' Loads rows from the GA_spFReportCF_Get stored procedure, filtered by LangID, into whichever
' combo control is set, and lets a caller drop rows by CFID afterwards. DataLoad must run before
' RowRemove, because RowRemove works on the DataTable that DataLoad placed in the control's
' DataSource.
Imports Welvotro.Libs

Public Class CL_cmbFReportCF
    ''' <summary>
    ''' 初始化数据
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim objTable As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "GA_spFReportCF_Get"
            .SqlParaAdd("@LangID", JS_IsNull(LangID, ""))
            objTable = .ReturnDataTable
        End With
        ' ComboX takes precedence when both controls are set, so Combo must be set whenever ComboX
        ' is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "CFID"
                .MenuID = ""
                .DataSource = objTable
            End With
        Else
            With ComboX
                .ComboID = "CFID"
                .MenuID = ""
                .DataSource = objTable
            End With
        End If
    End Sub
    ''' <summary>
    ''' 删除笔数
    ''' </summary>
    Public Sub RowRemove(ByVal _ID As String)
        Dim dt As DataTable
        If ComboX Is Nothing Then
            dt = TryCast(Combo.DataSource, DataTable)
        Else
            dt = TryCast(ComboX.DataSource, DataTable)
        End If
        Dim strCHK As String = String.Concat("CFID='", _ID, "'")
        ' Select returns an array of the matches, so rows can be removed from dt.Rows inside the
        ' loop. For _ID A1 the filter is CFID='A1', and when nothing matches nothing is removed.
        Dim rows() As DataRow = dt.[Select](strCHK)
        If rows.Count > 0 Then
            For Each i_row As DataRow In rows
                dt.Rows.Remove(i_row)
            Next
        End If
    End Sub
#Region "属性定义"
    ''' <summary>
    ''' 控件对像
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX
    Public Property LangID As String
#End Region
End Class
