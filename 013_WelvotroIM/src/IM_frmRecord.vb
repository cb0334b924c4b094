' Holds the designer-managed side of a JS_Form-based window: its labels, text boxes, tab controls,
' a search box with its grid view, two memo boxes and a time editor, plus two helper objects
' created with the form. The constructor builds the controls, and Dispose releases the shared
' components container before the base form cleans up.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors.CalcEditorForm
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Welvotro.Libs
Imports DevExpress.XtraEditors.Filtering
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IM_frmRecord
    Inherits JS_Form

    'Windows Form Designer 只在 Windows Form Designer 檔所須。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtDocumentID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents txtiAppName As Welvotro.Libs.JS_TextBox
    Friend WithEvents lblIEMode As Welvotro.Libs.JS_Label
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents slkObjectID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvObjectID As Welvotro.Libs.JS_GridView
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_MemoText
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_MemoText
    Friend WithEvents cldEntryTime As Welvotro.Libs.JS_TimeEdit

    ''' <summary>
    ''' Auto-property initializers run before the constructor body, so both helpers exist before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Private Property List As New IM_clsRecord
    Private Property QtyCalc As New AP.AP_QtyCalc

    ''' <summary>
    ''' Until InitializeComponent assigns the WithEvents fields, they are Nothing and no Handles
    ''' clauses are attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skips the container when it was never created, and when called from a finalizer with
            ' disposing False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base form dispose even if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
