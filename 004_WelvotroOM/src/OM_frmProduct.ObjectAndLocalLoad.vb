' Fills the form's search editors from shared tables: vendor objects into slkObjectID, and local
' rows into the LocalID editors of the dgvItemF and dgvItemS grids. When run while IsShowed is
' false, each loader also subscribes itself to its editors' AftRefresh event, so a refresh reruns
' the load.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.MM
Imports Welvotro.SS
Imports System.ComponentModel

Partial Public Class OM_frmProduct
    Inherits Libs.JS_Form

    Private Sub Object_DataLoad()
        Dim cls As New CL_slkObjectList
        ' Only rows whose IsVendor column is True reach the editor.
        Dim dt = (From row In JS_Common.JS_dtObject
                  Where row.Field(Of Boolean)("IsVendor")
                  Select row)
        cls.Search = Me.slkObjectID
        cls.DataSet(JS_Data.JS_Linq2Table(dt, JS_Common.JS_dtObject))

        ' Handlers are added only while IsShowed is false; later runs just reload the data.
        If Me.IsShowed Then Exit Sub
        AddHandler slkObjectID.AftRefresh, AddressOf Me.Object_DataLoad
    End Sub

    Private Sub Local_DataLoad()
        Dim srcList As New CL_slkLocalList
        Dim dstList As New CL_slkLocalList

        Dim src As JS_SearchX = TryCast(dgvItemF.Columns("LocalID").ColumnEdit, JS_SearchX)
        Dim dst As JS_SearchX = TryCast(dgvItemS.Columns("LocalID").ColumnEdit, JS_SearchX)

        srcList.SearchX = src
        ' Each editor gets its own copy of the shared table rather than the same instance.
        srcList.DataSet(JS_Common.JS_dtLocal.Copy())

        dstList.SearchX = dst
        dstList.DataSet(JS_Common.JS_dtLocal.Copy())

        If Me.IsShowed Then Exit Sub
        AddHandler src.AftRefresh, AddressOf Me.Local_DataLoad
        AddHandler dst.AftRefresh, AddressOf Me.Local_DataLoad
    End Sub

End Class
