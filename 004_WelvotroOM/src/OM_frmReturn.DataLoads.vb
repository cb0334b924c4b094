' Fills lookup editors from the shared JS_Common tables: vendor objects for slkObjectID, locals
' for the LocalID columns of dgvItemF and dgvItemS, and filtered items for the FItemID columns of
' dgvItemS and dgvItemV. Each routine binds a list object to its editor and gives it a table.
' Before the form is shown, each routine also subscribes itself to that editor's AftRefresh, so a
' refresh reloads the data.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.MM
Imports Welvotro.AP
Imports Welvotro.FR

Partial Public Class OM_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region "Biến số"
#Region "Khai báo các hàm"
    Private Sub Object_DataLoad()
        Dim objList As New CL_slkObjectList
        ' Only rows with IsVendor True are kept; JS_Linq2Table rebuilds them as a table shaped
        ' like JS_dtObject.
        Dim qObject = From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsVendor") = True Select row
        With objList
            .Search = slkObjectID
            .DataSet(JS_Data.JS_Linq2Table(qObject, JS_Common.JS_dtObject))
        End With
        ' Once IsShowed is True, a refresh reruns this load without subscribing again.
        If Me.IsShowed = True Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    Private Sub Local_DataLoad()
        Dim objListF As New CL_slkLocalList
        Dim objListS As New CL_slkLocalList
        Dim _GridSearchF As Libs.JS_SearchX = TryCast(dgvItemF.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
        Dim _GridSearchS As Libs.JS_SearchX = TryCast(dgvItemS.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
        With objListF
            .SearchX = _GridSearchF
            ' Each grid gets its own copy of the shared local table.
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With
        With objListS
            .SearchX = _GridSearchS
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With
        If Me.IsShowed = True Then Exit Sub
        AddHandler _GridSearchF.AftRefresh, AddressOf Local_DataLoad
        AddHandler _GridSearchS.AftRefresh, AddressOf Local_DataLoad
    End Sub

    Private Sub Item_DataLoad()
        Dim itemListF As New CL_slkItemList
        Dim itemListV As New CL_slkItemList
        Dim _GridSearchF As Libs.JS_SearchX = TryCast(dgvItemS.Columns("FItemID").ColumnEdit, Libs.JS_SearchX)
        Dim _GridSearchV As Libs.JS_SearchX = TryCast(dgvItemV.Columns("FItemID").ColumnEdit, Libs.JS_SearchX)
        ' iItem 9 rows feed the dgvItemS editor, and iItem 0 rows feed the dgvItemV one.
        Dim qItemF = From row In JS_Common.JS_dtItem Where row.Field(Of Byte)("iItem") = 9 Select row
        Dim qItemV = From row In JS_Common.JS_dtItem Where row.Field(Of Byte)("iItem") = 0 Select row
        With itemListF
            .SearchX = _GridSearchF
            .DataSet(JS_Data.JS_Linq2Table(qItemF, JS_Common.JS_dtItem))
        End With
        With itemListV
            .SearchX = _GridSearchV
            .DataSet(JS_Data.JS_Linq2Table(qItemV, JS_Common.JS_dtItem))
        End With
        If Me.IsShowed = True Then Exit Sub
        AddHandler _GridSearchF.AftRefresh, AddressOf Item_DataLoad
        AddHandler _GridSearchV.AftRefresh, AddressOf Item_DataLoad
    End Sub

#End Region
#End Region

End Class
