' Binds every row and column of CL_tblSigner to a combo and reloads it when the control raises
' DataRefresh. No menu, find or add handlers are attached, and the refresh handler is added only
' on the first DataLoad.
Imports DevExpress.XtraEditors.Repository
Imports Welvotro.AP
Imports Welvotro.Libs

''' <summary>
''' 签署人(非本院用户)
''' </summary>
Public Class CL_cmbSigner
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
            .SqlText = "SELECT * FROM CL_tblSigner"
            objTable = .ReturnDataTable
        End With
        ' ComboX wins when both controls are set; otherwise Combo must be set.
        If ComboX Is Nothing Then
            With Combo
                .ComboID = "Signer"
                .MenuID = ""
                .DataSource = objTable
                ' Normal casing leaves typed text as entered, and it is set only on the Combo
                ' branch, not on ComboX.
                .Properties.CharacterCasing = CharacterCasing.Normal
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler Combo.DataRefresh, AddressOf DataLoad '刷新资料
            End If
        Else
            With ComboX
                .ComboID = "Signer"
                .MenuID = ""
                .DataSource = objTable
            End With
            If Not IsCreated Then
                IsCreated = True
                AddHandler ComboX.DataRefresh, AddressOf DataLoad '刷新资料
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
