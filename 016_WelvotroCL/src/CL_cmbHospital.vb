' Fills a combo with hospital rows from the CL_spHospitalList_Find stored procedure, narrowed by
' the Where clause, and routes the control's refresh, add, find and menu events back into this
' class. DataLoad is the entry point: it binds the data, copies the control's menu ID for the
' dialogs and attaches the handlers once. ShowFind opens a list dialog, and ShowAdd opens the
' hospital form after a permission check; both write the chosen ID back into the same control.
' Option Compare Text makes the menu-name matching in MenuItemClick case-insensitive.
Option Compare Text
Imports Welvotro.AP
Imports Welvotro.AD
Imports Welvotro.Libs
Imports System.Data.SqlClient
Imports Welvotro.SVR

Imports DevExpress.XtraEditors.Repository

''' <summary>
''' 院区代码管理
''' </summary>
Public Class CL_cmbHospital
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
            .SqlText = "CL_spHospitalList_Find"
            .SqlParaAdd("@Where", JS_IsNull(Where, ""))
            objTable = .ReturnDataTable
        End With
        ' ComboX takes precedence when both controls are set, and Combo must be set otherwise;
        ' ShowFind and ShowAdd make the same choice.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "HospitalID"
                .MenuID = "CLHH"
                .DataSource = objTable
                MenuID = .MenuID
            End With
            ' IsCreated stops repeated DataLoad calls, including those raised by DataRefresh
            ' itself, from attaching the handlers a second time, which would make one event run a
            ' handler twice.
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler Combo.DataAdd, AddressOf ShowAdd '新建资料
                AddHandler Combo.DataFind, AddressOf ShowFind '查找资料
                AddHandler Combo.MenuItemClick, AddressOf MenuItemClick
            End If
        Else
            With ComboX
                .ComboID = "HospitalID"
                .MenuID = "CLHH"
                .DataSource = objTable
                MenuID = .MenuID
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad '刷新资料
                AddHandler ComboX.DataAdd, AddressOf ShowAdd '新建资料
                AddHandler ComboX.DataFind, AddressOf ShowFind '查找资料
                AddHandler ComboX.MenuItemClick, AddressOf MenuItemClick
            End If
        End If
    End Sub
    ''' <summary>
    ''' 菜单事件
    ''' </summary>
    Private Sub MenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Name is read late-bound from sender, and any name other than the three below is ignored.
        Select Case sender.Name
            Case "mnuData"
                DataLoad()
            Case "mnuAdd"
                ShowAdd()
            Case "mnuFind"
                ShowFind()
        End Select
    End Sub
    ''' <summary>
    ''' This is copied from the control in DataLoad, so ShowFind and ShowAdd see a menu ID only
    ''' after DataLoad has run.
    ''' </summary>
    Private Property MenuID As String
    ''' <summary>
    ''' 查询院数据
    ''' </summary>
    Private Sub ShowFind()
        Dim frm As New AP_frmPrintListed
        With frm
            .Listed.IsMultiSelect = False
            .Listed.ListID = MenuID
            .Listed.FilterID = MenuID
            .Listed.MenuID = MenuID
            ' Drops the WHERE keyword so only the condition goes to the list; for example, WHERE
            ' HospitalID='01' becomes HospitalID='01' with a leading space.
            .Listed.Except = Replace(Where, "WHERE", "")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ComboX Is Nothing Then
                    Combo.Text = .EntryID
                Else
                    ComboX.EditValue = .EntryID
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' 新增数据
    ''' </summary>
    Private Sub ShowAdd()
        Dim objAllow As New JS_MenuAllow
        With objAllow
            .MenuID = MenuID
            .UserID = JS_Common.JS_LoginID
            .BranchID = "%"
            ' The form is shown only when AllowLoad leaves IsRun true for this menu, the logged-in
            ' user and the "%" branch value.
            .AllowLoad()
            If Not .IsRun Then
                Exit Sub
            End If
        End With
        Dim frm As New CL_frmHospitalList
        With frm
            .MenuAllow = objAllow
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The reload comes before the selection below, so a newly saved hospital is in the
                ' data source when its EntryID is set.
                If .IsHasNew Then
                    DataLoad()
                End If
                If ComboX Is Nothing Then
                    Combo.Text = .MenuAllow.EntryID
                Else
                    ComboX.EditValue = .MenuAllow.EntryID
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
    ''' <summary>
    ''' 筛选语句
    ''' 筛选语句 Eg:WHERE XX = "XX"
    ''' </summary>
    Public Property Where() As String
#End Region
End Class
