' Declares the form's private helper objects, each created once per form instance, and a
' constructor that builds the designer-made controls.
Imports System.Data.SqlClient
Imports Welvotro.AP.GlobalCtr
Imports Welvotro.CL.ComLib
Imports Welvotro.Libs
Imports Welvotro.SVR.clsServer
Imports DevExpress.XtraEditors.Controls
Imports System.Runtime.Remoting.Messaging
Imports System.Data.SqlTypes
Imports DevExpress.Data

Partial Public Class IM_frmInside
    Inherits JS_Form
    Private Property List As New IM_clsInside
    Private Property Dev As New AP.GA_clsEntryDev    ' Class 장비 정보 
    Private Property IV As New AP.IM_clsItemInstant    ' Class 원부자재 
    Private Property Frw As New AP.AP_clsFramework   ' Class Framework
    Private Property CalcIM As New IM_Calc

    ''' <summary>
    ''' Property initializers run before this body, so the helpers already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
