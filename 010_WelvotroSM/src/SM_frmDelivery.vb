' Declares the designer-managed controls of a JS_Form-derived form: memo and text boxes, labels, a
' time editor, a button, a background worker, and four search lookups, each declared beside a grid
' view that shares its ID suffix. Because these are WithEvents fields, Handles clauses in the
' class attach to whichever control each field currently holds.
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SM_frmDelivery
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents slkProjID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvProjID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkCostID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvCostID As Welvotro.Libs.JS_GridView
    Friend WithEvents slkJobID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvJobID As Welvotro.Libs.JS_GridView
    Friend WithEvents cldEntryTime As Welvotro.Libs.JS_TimeEdit
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, while ProgressChanged and RunWorkerCompleted are raised
    ''' back on the thread that called RunWorkerAsync.
    ''' </summary>
    Friend WithEvents bgrWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents slkDevTruckID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDevTruckID As Welvotro.Libs.JS_GridView
    Friend WithEvents btnWeigh As Welvotro.Libs.JS_Button
    Friend WithEvents txtInvoice As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDevRemark As Welvotro.Libs.JS_MemoText
    Friend WithEvents JS_Label8 As Welvotro.Libs.JS_Label
    Friend WithEvents txtInvIDNo As Welvotro.Libs.JS_TextBox

    '============================================================================================= Fields
End Class
