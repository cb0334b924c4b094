' Designer half of the partial form class that declares the form's controls as WithEvents fields:
' three search lookups, each followed by a grid view sharing its name suffix, plus a time editor,
' a background worker, a button, a text box and a label.
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.SVR
Imports Welvotro.FR
Imports Welvotro.SS
Imports DevExpress.XtraTab
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IM_frmMoveIT
    Inherits Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents slkCostID As Libs.JS_Search
    Friend WithEvents dgvCostID As Libs.JS_GridView
    Friend WithEvents slkJobID As Libs.JS_Search
    Friend WithEvents dgvJobID As Libs.JS_GridView
    Friend WithEvents cldEntryTime As Libs.JS_TimeEdit
    ''' <summary>
    ''' Being WithEvents, the worker's events can be bound by Handles clauses elsewhere in the
    ''' partial class.
    ''' </summary>
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Libs.JS_GridView
    Friend WithEvents btnWeigh As Libs.JS_Button
    Friend WithEvents txtDevWeigh As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label

End Class
