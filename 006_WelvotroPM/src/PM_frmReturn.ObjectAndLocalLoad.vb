' Binds shared lookup tables to the form's search pickers: vendor objects feed the object and
' debt-object pickers, employee objects feed the staff picker, and location rows feed the grid's
' LocalID column editor. Each loader hooks its pickers' AftRefresh back to itself, so a refresh
' rebuilds the lists.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports System.Data.SqlClient

Partial Public Class PM_frmReturn
    Inherits Welvotro.Libs.JS_Form

#Region "Kiểm kê buộc"

    Private Sub Object_DataLoad()
        Dim mOb As New CL_slkObjectList
        Dim mOb_Debt As New CL_slkObjectList
        Dim mOb_Staff As New CL_slkObjectList

        ' Both queries are deferred, so vendorRows is filtered again each time it is passed on.
        Dim vendorRows = (From row In JS_dtObject Where row.Field(Of Boolean)("IsVendor") Select row)
        Dim staffRows = (From row In JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row)

        With mOb
            .Search = slkObjectID
            .DataSet(JS_Linq2Table(vendorRows, JS_dtObject))
        End With

        With mOb_Debt
            .Search = slkDebtObjID
            .DataSet(JS_Linq2Table(vendorRows, JS_dtObject))
        End With

        With mOb_Staff
            .Search = slkStaffID
            .DataSet(JS_Linq2Table(staffRows, JS_dtObject))
        End With

        ' Handlers are attached only while IsShowed is false; later calls just rebind the data.
        If IsShowed Then Exit Sub

        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad

    End Sub

    Private Sub Local_DataLoad()
        Dim mLc As JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, JS_SearchX)
        Dim mLcList As New CL_slkLocalList

        With mLcList
            .SearchX = mLc
            ' Copy gives the picker its own table instead of the shared one.
            .DataSet(JS_dtLocal.Copy)
        End With

        If IsShowed Then Exit Sub

        AddHandler mLc.AftRefresh, AddressOf Local_DataLoad

    End Sub

#End Region


End Class
