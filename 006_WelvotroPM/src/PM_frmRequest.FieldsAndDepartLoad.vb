' Fills the request form's department and staff lookup controls from the shared object table,
' keeping rows flagged as departments or employees, and makes a refresh of either control reload
' both.
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.EV
Imports Welvotro.FR
Imports Welvotro.Libs

Partial Public Class PM_frmRequest
    Inherits Libs.JS_Form

    Private Property List As New PM_clsRequest
    Private Property iColor As New AP_iColor
    Private Property QtyCalc1 As New AP_QtyCalc
    Private Property Frw As New AP_clsFramework
    Private Sub Depart_DataLoad()
        Dim cklDepart As New CL_slkObjectList
        Dim ckl As New CL_slkObjectList
        ' Field(Of Boolean) throws on a DBNull flag, so both flag columns must hold values.
        Dim dtDepart = (From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsDepartment") Select row)
        Dim dtID = (From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row)

        With cklDepart
            .Search = slkDepartID
            .DataSet(JS_Data.JS_Linq2Table(dtDepart, JS_Common.JS_dtObject))
        End With
        With ckl
            .Search = slkStaffID
            .DataSet(JS_Data.JS_Linq2Table(dtID, JS_Common.JS_dtObject))
        End With

        ' Each refresh re-enters this method; once IsShowed is True, those calls skip adding
        ' duplicate handlers.
        If IsShowed = False Then
            AddHandler slkDepartID.AftRefresh, AddressOf Depart_DataLoad
            AddHandler slkStaffID.AftRefresh, AddressOf Depart_DataLoad
        End If
    End Sub
End Class
