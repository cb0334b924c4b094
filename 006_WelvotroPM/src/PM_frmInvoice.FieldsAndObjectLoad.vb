' Loads vendor rows from the shared object table into the object and debt-object lookup controls,
' and reruns this load whenever either control refreshes.
Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AP
Imports DevExpress

Partial Public Class PM_frmInvoice
    Inherits Welvotro.Libs.JS_Form

    Private Property List As New PM_clsInvoice
    Private Property Dev As New GA_clsEntryDev
    Private Property Calc As New PM_Calc(False)

    Private Sub Object_DataLoad()
        Dim slkObject As New CL_slkObjectList
        Dim slkDebtObject As New CL_slkObjectList
        ' Keeps only rows whose IsVendor is true; Field(Of Boolean) throws if that column holds
        ' DBNull.
        Dim linqObject = From row As DataRow In JS_dtObject
                         Where row.Field(Of Boolean)("IsVendor")
                         Select row

        With slkObject
            .Search = slkObjectID
            .DataSet(JS_Linq2Table(linqObject, JS_dtObject))
        End With

        With slkDebtObject
            .Search = slkDebtObjID
            .DataSet(JS_Linq2Table(linqObject, JS_dtObject))
        End With

        ' Refresh handlers are attached only while IsShowed is false; once it is true, calls just
        ' rebind both lists.
        If IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad

    End Sub

End Class
