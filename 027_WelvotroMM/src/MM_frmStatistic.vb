' Declares the controls of a form built on JS_Form: machine and shift pickers, run and stop hour
' editors, an employee button and their labels. It also creates four helper objects with the form.
' The constructor then runs InitializeComponent, and Dispose releases the components container
' before the base form.
Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MM_frmStatistic
    Inherits Welvotro.Libs.JS_Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnEmp As Welvotro.Libs.JS_Button
    Friend WithEvents nudRunHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudStopHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label7 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label6 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbMachineID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbShiftID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label

    ''' <summary>
    ''' These objects are created with each form instance before InitializeComponent runs;
    ''' WithEvents lets their events be handled with Handles clauses.
    ''' </summary>
    Private WithEvents List As New MM_clsStatistic
    Private WithEvents QtyCalc As New MW_Calc
    Private WithEvents FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private WithEvents EntryBar As New AP.AP_EntryBar

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose, and skipped if it was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
