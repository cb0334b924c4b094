' Declares the designer half of a form derived from Libs.JS_Form. It holds a constructor that
' calls InitializeComponent, a Dispose override that releases the components container, and
' WithEvents fields for calculator edits, labels, search editors and grid views.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SS_frmIdentityWget
  Inherits Libs.JS_Form

  ''' <summary>
  ''' The control fields have no initializers and hold Nothing until they are assigned, so
  ''' InitializeComponent should stay first in the constructor.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

  'Form重写 Dispose，以清理组件列表。
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' Finally makes sure the base form is disposed even if releasing the container throws.
    Try
      ' A False disposing value skips the managed container, as does a container that is Nothing.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows 窗体设计器所必需的
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' WithEvents lets Handles clauses bind event handlers to these fields and moves them to a new
  ''' object when a field is reassigned.
  ''' </summary>
  Friend WithEvents nudKgPack2 As Libs.JS_CalcEdit
  Friend WithEvents JS_Label10 As Libs.JS_Label
  Friend WithEvents JS_Label6 As Libs.JS_Label
  Friend WithEvents JS_Label11 As Libs.JS_Label
  Friend WithEvents nudQtyQC As Libs.JS_CalcEdit
  Friend WithEvents slkMachineID2 As Libs.JS_Search
  Friend WithEvents JS_GridView1 As Libs.JS_GridView
  Friend WithEvents slkEmp4ID As Libs.JS_Search
  Friend WithEvents JS_GridView4 As Libs.JS_GridView
  Friend WithEvents slkEmp3ID As Libs.JS_Search
  Friend WithEvents JS_GridView3 As Libs.JS_GridView
  Friend WithEvents slkEmp2ID As Libs.JS_Search
  Friend WithEvents JS_GridView2 As Libs.JS_GridView
  Friend WithEvents JS_Label12 As Libs.JS_Label
  Friend WithEvents slkEmp1ID As Libs.JS_Search
  Friend WithEvents JS_GridView5 As Libs.JS_GridView
  Friend WithEvents JS_Label13 As Libs.JS_Label
  Friend WithEvents nudMistakes As Libs.JS_CalcEdit
  Friend WithEvents JS_Label14 As Libs.JS_Label
  Friend WithEvents nudPalletKg As Libs.JS_CalcEdit
  Friend WithEvents JS_Label15 As Libs.JS_Label
  Friend WithEvents slkContNo As Libs.JS_Search
  Friend WithEvents dgvContNo As Libs.JS_GridView
End Class
