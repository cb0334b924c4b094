' Holds an employee's ID, name, row ID and salary ID as auto-implemented String properties with no
' logic of their own, so each stays Nothing until a caller assigns it.
Option Strict On
Option Explicit On
Option Infer Off


Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGauges
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.LayoutView
Imports DevExpress.XtraGrid.Views.Grid

Imports Welvotro.WelvotroClass
Imports Welvotro.WelvotroFunc
Imports Welvotro.APClass

Public Class HR_EmpList
    ''' <summary>
    ''' Every ID is kept as a String, so assigning a value checks neither its format nor whether it
    ''' is numeric.
    ''' </summary>
    Property EmpID As String
    Property EmpName As String
    Property EmpRowID As String
    Property SalaryID As String

End Class
