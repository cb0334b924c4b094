' Lists the values of one item property, chosen by ProperID, in a combo and routes the control's
' refresh, find and menu events back to this class. DataLoad queries CL_tblItemProV with ProperID
' as a SQL parameter, binds the rows under ComboID ValueID and attaches handlers only on its first
' call. ShowFind opens a single-select list under the CLIPR ID and writes the picked entry back
' into the same control. Option Compare Text makes the menu-name checks case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP
Imports Welvotro.Libs

''' <summary>
''' 物品属性选择
''' </summary>
Public Class CL_cmbItemPro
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
            .SqlCmdType = CommandType.Text
            ' Only ValueID and ValueName1 are fetched, and ValueID is also the ComboID set below.
            .SqlText = "SELECT ValueID, ValueName1 FROM CL_tblItemProV WHERE (ProperID=@ProperID)"
            .SqlParaAdd("@ProperID", ProperID)
            objTable = .ReturnDataTable
        End With
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "ValueID"
                .MenuID = "CLIPR"
                .DataSource = objTable
            End With
            ' The flag is set on the first load, so later loads, such as those raised by
            ' DataRefresh, add no second set of handlers.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler Combo.DataFind, AddressOf ShowFind '查找资料
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "ValueID"
                .MenuID = "CLIPR"
                .DataSource = objTable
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
        ' There is no add entry here, so only mnuData and mnuFind do anything and every other name
        ' is ignored.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' 查找资料
    ''' </summary>
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = "CLIPR"
            .Listed.FilterID = "CLIPR"
            .Listed.MenuID = "CLIPR"
            ' Only values of the property given by ProperID are listed, as in DataLoad.
            .Listed.Except = "(ProperID='" & Replace(ProperID, "'", "''") & "')"
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
#Region "属性定义"
    ''' <summary>
    ''' 控件对像
    ''' </summary>
    Public Property Combo() As JS_Combo
    Public Property ComboX() As JS_ComboX
    Public Property ProperID As String
#End Region
End Class
