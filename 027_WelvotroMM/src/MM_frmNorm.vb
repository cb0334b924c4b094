' A partial WinForms form class built on Libs.JS_Form that declares designer-placed controls,
' DevExpress docking parts and privately created data, calculation and entry-bar objects; its
' constructor builds the controls, and Dispose releases the component container before the base
' form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MM_frmNorm
    Inherits Libs.JS_Form

    ''' <summary>
    ''' InitializeComponent must run before any declared control is used, since it creates and wires
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' components stays Nothing when the designer added no disposable components, so the
            ' check avoids a null call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnMulti As Libs.JS_Button
    Friend WithEvents cmbVerID As Libs.JS_Combo
    Friend WithEvents txtSizeID As Libs.JS_TextBox
    Friend WithEvents txtColorID As Libs.JS_TextBox
    Friend WithEvents btnSizeCopy As Libs.JS_Button
    Friend WithEvents btnRowCopy As Libs.JS_Button
    Friend WithEvents btnColorCopy As Libs.JS_Button
    Friend WithEvents nudScrapPer1 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents btnPer As Libs.JS_Button
    Friend WithEvents nudFactor3 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMID3 As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents btnCopy2 As Libs.JS_Button
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer

#Region "Private Property"

    ''' <summary>
    ''' Field initializers run after the implicit base constructor call but before
    ''' InitializeComponent, so these objects already exist when the controls are built.
    ''' </summary>
    Private WithEvents List As New MM_clsNorm
    Private WithEvents DetailM As New MM_clsNormM
    Private WithEvents DetailS As New MM_clsNormS
    Private WithEvents DetailJ As New MM_clsNormJ
    Private WithEvents Calc As New IM_Calc

    ''' <summary>
    ''' WithEvents allows methods with Handles clauses to receive this panel's and the entry bar's
    ''' events.
    ''' </summary>
    Private WithEvents flpEntryBar As New DevExpress.Utils.FlyoutPanel
    Private WithEvents EntryBar As New AP.AP_EntryBar

#End Region

End Class
