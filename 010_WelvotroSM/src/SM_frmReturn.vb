' Declares, for a designer-generated form based on JS_Form, a component container and one button
' field.
Option Explicit On
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraPrinting.BarCode
Imports System.Data.OleDb
Imports Welvotro.Libs
Imports Welvotro.AP
Imports Welvotro.WM
Imports Welvotro.SS
Imports Welvotro.FR
Imports Welvotro.CL
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SM_frmReturn
    Inherits Welvotro.Libs.JS_Form

    'Required by the Component Designer.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle this button's events through Handles clauses, and it rebinds
    ''' those handlers whenever a new button is assigned.
    ''' </summary>
    Friend WithEvents btnInvE As Libs.JS_Button

End Class
