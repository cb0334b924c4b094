' Declares designer-held fields for part of the MM_frmProduct form: labels and combo boxes from
' Welvotro.Libs, kept as Friend WithEvents so code elsewhere in the project can reach them and
' handle their events.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports Welvotro.Libs
Imports Welvotro.SVR
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.AD
Imports Welvotro.HR
Imports Welvotro.FR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MM_frmProduct
    Inherits JS_Form

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents JS_Label14 As Libs.JS_Label
    ''' <summary>
    ''' Stays Nothing until assigned, and any Handles clause tied to it only receives events once a
    ''' control is set.
    ''' </summary>
    Friend WithEvents cmbMachineID As Libs.JS_Combo
    Friend WithEvents JS_Label15 As Libs.JS_Label
    Friend WithEvents cmbShiftID As Libs.JS_Combo
    Friend WithEvents JS_Label16 As Libs.JS_Label

End Class
