' Fills the form's lookup controls from shared in-memory tables. Vendor rows feed both object
' searches, employee rows feed the staff search, and a copy of the local table feeds the LocalID
' column editor of the item grid. Each loader attaches itself to its controls' AftRefresh events,
' so a refresh rebinds the same data.
Imports System.ComponentModel
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP

Partial Public Class PM_frmReceive
    Inherits Libs.JS_Form

    Private Property List As New PM_clsReceive
    Private Property Dev As New GA_clsEntryDev
    Private Property Calc As New PM_Calc(True)
    Private Property Frw As New AP_clsFramework

#Region "Search changed events"
    Private Sub Object_DataLoad()
        Dim Project As New CL_slkObjectList
        Dim DebtObjID As New CL_slkObjectList
        Dim Staff As New CL_slkObjectList

        Dim dtAllObject = From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsVendor") = True Select row
        Dim dtObjectOrder = From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsEmployee") = True Select row

        With Project : .Search = slkObjectID : .DataSet(JS_Data.JS_Linq2Table(dtAllObject, JS_Common.JS_dtObject)) : End With
        With DebtObjID : .Search = slkDebtObjID : .DataSet(JS_Data.JS_Linq2Table(dtAllObject, JS_Common.JS_dtObject)) : End With
        With Staff : .Search = slkStaffID : .DataSet(JS_Data.JS_Linq2Table(dtObjectOrder, JS_Common.JS_dtObject)) : End With

        ' Handlers are attached only while IsShowed is False, so once the form is shown a reload
        ' reuses the handlers added earlier instead of adding more.
        If IsShowed = True Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
    End Sub

    Private Sub Local_DataLoad()
        Dim slkItem As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
        Dim Local As New CL_slkLocalList
        With Local
            .SearchX = slkItem
            ' A copy is bound, so the column editor does not hold the shared JS_dtLocal instance.
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With

        If IsShowed = True Then Exit Sub
        AddHandler slkItem.AftRefresh, AddressOf Local_DataLoad
    End Sub
#End Region
End Class
