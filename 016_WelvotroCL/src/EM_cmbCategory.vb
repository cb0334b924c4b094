' Fills a combo with category rows from the EM_spCategory_Find stored procedure, narrowed by
' Where, and routes the control's refresh, find and menu events to this class. DataLoad binds the
' rows under ComboID MacCateID, copies the control's menu ID for the find dialog and attaches the
' handlers once. ShowFind lists categories with the same condition, writes the chosen ID back to
' the active control and disposes the dialog when it closes. Option Compare Text makes the
' menu-name checks case-insensitive.
Option Compare Text
Imports Welvotro.Libs
Imports Welvotro.SVR.SqlSvr

''' <summary>
''' 设备分类
''' </summary>
Public Class EM_cmbCategory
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
            .SqlText = "EM_spCategory_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            objTable = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "MacCateID"
                .MenuID = "EMC"
                .DataSource = objTable
                MenuID = .MenuID
            End With
            ' This guard makes repeated loads, including those triggered by DataRefresh, attach
            ' each handler only once.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler Combo.DataFind, AddressOf ShowFind '查找资料
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "MacCateID"
                .MenuID = "EMC"
                .DataSource = objTable
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler ComboX.DataFind, AddressOf ShowFind '查找资料
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    ''' <summary>
    ''' 菜单事件
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' This holds EMC only after DataLoad has run, and ShowFind reads it for the list, filter and
    ''' menu IDs.
    ''' </summary>
    Private Property MenuID As String
    ''' <summary>
    ''' 查找资料
    ''' </summary>
    Private Sub ShowFind()
        Dim frm As New AP.AP_frmPrintListed
        With frm
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' The WHERE keyword is stripped so only the condition is passed; for example, WHERE
            ' MacCateID='A' becomes MacCateID='A' with a leading space.
            .Listed.Except = Replace(Where, "WHERE", "")
            .Listed.IsMultiSelect = False
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
        ' Disposal follows the dialog whether or not OK was chosen, after EntryID has already been
        ' read.
        frm.Dispose()
    End Sub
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
