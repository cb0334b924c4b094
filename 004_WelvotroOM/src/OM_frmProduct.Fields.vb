' Declares the helper objects that the form's other partial parts share, plus the constructor that
' builds its designer controls; each helper is created once per form instance.
Imports Welvotro.Libs
Imports Welvotro.MM
Imports Welvotro.AP
Imports Welvotro.SS
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository

Partial Public Class OM_frmProduct
    Inherits Libs.JS_Form

#Region "Declarations"
    Private Property List As New MM_clsProduct
    Private Property Dev As New GA_clsEntryDev
    Private Property Frw As New AP_clsFramework
    Private Property CalcF As OM_Calc = New OM_Calc(True)
    ''' <summary>
    ''' The object initializer sets QtyUM3 right after construction, so CalcMS already holds the
    ''' string "QtyUM3" before any other member uses it.
    ''' </summary>
    Private Property CalcMS As AP_QtyCalc = New AP_QtyCalc() With {.QtyUM3 = "QtyUM3"}
    ''' <summary>
    ''' Starts False on every new instance until another member assigns it.
    ''' </summary>
    Private Property IsFromSS As Boolean = False
#End Region

    ''' <summary>
    ''' The property initializers above run before InitializeComponent, so every helper already
    ''' exists while designer-generated code executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
