' Loads every row of CS_tblDataList, ordered by DataID, into whichever combo control is set, with
' ComboID DataID and menu ID CSD. No event handlers are attached here, so the list changes only
' when a caller runs DataLoad again.
Imports Welvotro.Libs

''' <summary>
''' 数据源批次附加
''' </summary>
Public Class CS_cmbDataList
    ''' <summary>
    ''' 是否创建过
    ''' </summary>
    Private Property IsCreated As Boolean = False
    ''' <summary>
    ''' 初始化数据
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim objTable As DataTable
        objTable = New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.Text
            .SqlText = "SELECT * FROM CS_tblDataList ORDER BY DataID"
            objTable = .ReturnDataTable
        End With
        ' ComboX takes precedence, so Combo must be set when ComboX is Nothing.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "DataID"
                .MenuID = "CSD"
                .DataSource = objTable
            End With
            If Not IsCreated Then
                IsCreated = True

            End If
        Else
            With ComboX
                .ComboID = "DataID"
                .MenuID = "CSD"
                .DataSource = objTable
            End With
            If Not IsCreated Then
                IsCreated = True

            End If
        End If
    End Sub
#Region "属性定义"
    ''' <summary>
    ''' 控件对像
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX
#End Region
End Class
