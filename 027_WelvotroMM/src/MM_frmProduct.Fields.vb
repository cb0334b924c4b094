' Declares the fields and lifetime of the product form. The constructor builds the designer
' controls, and Dispose releases them before base cleanup. The helper objects are created when the
' form is constructed.
Option Explicit On
Option Strict Off

Imports System
Imports System.Windows.Forms

Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns

Imports Welvotro.Libs
Imports Welvotro.CL
Imports Welvotro.AD
Imports Welvotro.AP

Partial Public Class MM_frmProduct
    Inherits JS_Form

    ''' <summary>
    ''' VB runs the field initializers below before InitializeComponent, so those helpers already
    ''' exist when designer code runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.

    Private WithEvents List As New MM_clsProduct

    ''' <summary>
    ''' Declaring with WithEvents lets Handles clauses bind to these objects' events, and assigning
    ''' a new object to the field moves those handlers to it.
    ''' </summary>
    Private WithEvents Dev As New GA_clsEntryDev

    Private WithEvents QtyCalc As New AP_QtyCalc With {.QtyUM3 = "QtyUM3"}

    Private WithEvents FlyoutPanel As New DevExpress.Utils.FlyoutPanel
    Private WithEvents EntryBar As New AP_EntryBar

End Class
