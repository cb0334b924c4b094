' Binds rows from the HI_spPITTable_Find stored procedure, narrowed by Where, to whichever combo
' control is set, under ComboID PITID. Only refresh is wired: DataRefresh and the mnuData menu
' item both rerun DataLoad, and the handlers are attached only on the first load. Option Compare
' Text makes the mnuData check case-insensitive.
Option Compare Text
Imports Welvotro.SVR.SqlSvr
Imports Welvotro.Libs

''' <summary>
''' 参保地位表
''' </summary>
Public Class HI_cmbPITTable
    ''' <summary>
    ''' 是否创建过
    ''' </summary>
    Private Property IsCreated As Boolean = False
    ''' <summary>
    ''' 初始化数据
    ''' </summary>
    Public Overridable Sub DataLoad()
        Dim objTable As New DataTable
        With JS_Common.JS_SVR
            .SqlParaClear()
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "HI_spPITTable_Find"
            ' Where is passed as a stored-procedure parameter rather than appended to the command
            ' text.
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            objTable = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "PITID"
                .MenuID = "HIP"
                .DataSource = objTable
                MenuID = .MenuID
            End With
            ' Without this guard each refresh would add another pair of handlers, and one event
            ' would reload the data several times.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "PITID"
                .MenuID = "HIP"
                .DataSource = objTable
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    ''' <summary>
    ''' 菜单事件
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Any menu item other than mnuData is ignored.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
        End Select
    End Sub
    Private Property MenuID As String
#Region "属性定义"
    ''' <summary>
    ''' 控件对像
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX
    ''' <summary>
    ''' 筛选语句
    ''' 筛选语句 Eg:WHERE XX = "XX"
    ''' </summary>
    Public Property Where() As String
#End Region
End Class
