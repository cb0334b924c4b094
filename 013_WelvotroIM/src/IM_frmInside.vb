' Declares the controls of a form derived from Libs.JS_Form as Friend WithEvents fields: labels,
' text boxes, combos, grids, tab pages, buttons, a search box and a BackgroundWorker. Because they
' are WithEvents fields, methods can bind to their events with Handles clauses, and any code in
' the same assembly can reach them.
Partial Public Class IM_frmInside
    Inherits Libs.JS_Form

    ''' <summary>
    ''' Reassigning any WithEvents field automatically detaches Handles-bound handlers from the old
    ''' instance and attaches them to the new one, so replacing a control at runtime keeps its event
    ''' wiring.
    ''' </summary>
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents txtiClosedName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbiClosed As Welvotro.Libs.JS_Combo
    Friend WithEvents txtiDataName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiApp As Welvotro.Libs.JS_Combo
    Friend WithEvents lbliData As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtiAppName As Welvotro.Libs.JS_TextBox
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    ''' <summary>
    ''' DevExpress grids display rows through a view, so row, column and focus work for this list
    ''' goes through dgvList rather than dgcList.
    ''' </summary>
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDev As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtDevTel As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl16 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevReceiver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl15 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevDriver As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl14 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevAddr As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevShipper As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl11 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_GroupControl1 As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents btnDefault As Welvotro.Libs.JS_Button
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents dgvIEmodeID As Welvotro.Libs.JS_GridView
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch these controls. When the worker is
    ''' started from the UI thread, ProgressChanged and RunWorkerCompleted are raised back on that
    ''' thread.
    ''' </summary>
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView
    Friend WithEvents btnWeigh As Welvotro.Libs.JS_Button
    Friend WithEvents txtDevWeigh As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevTruck As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label

End Class
