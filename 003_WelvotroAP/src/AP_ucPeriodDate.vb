' A user control that pairs a period combo box with two date pickers and exposes them to a host
' form as properties. DataLoad fills the combo through AD_cmbPeriodList using iRange and
' iPeriodic, then selects JS_PeriodID. Choosing a period copies that period's dates into the
' pickers, and the Validated handlers keep the start date no later than the end date. Every text
' change in the combo or in either picker is raised as this control's own TextChanged. The IsError
' functions clear JS_ErrorPro first, then stop at the first missing value, locked period or locked
' date, and mark that control.
Imports Welvotro.Libs

Imports Welvotro.Libs.JS_Funs
Imports Welvotro.Libs.JS_Common
Imports Welvotro.CL

Public Class AP_ucPeriodDate

    ''' <summary>
    ''' Range given to the period list loader and to the lock checks. DataLoad reads it when called,
    ''' so it must be set before DataLoad for the list to use it.
    ''' </summary>
    Public Property iRange As Byte = 0
    ''' <summary>
    ''' Only DataLoad reads this, passing it to the period list loader.
    ''' </summary>
    Public Property iPeriodic As Byte = 0


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' These properties are hidden from the designer and never serialized, so their values exist
    ''' only at run time.
    ''' </summary>
    <System.ComponentModel.BrowsableAttribute(False),
        System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Date1() As Date
        Get
            Return cldDate1.DateTime
        End Get
        Set(ByVal Value As Date)
            cldDate1.DateTime = Value
        End Set
    End Property

    <System.ComponentModel.BrowsableAttribute(False),
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Date2() As Date
        Get
            Return cldDate2.DateTime
        End Get
        Set(ByVal Value As Date)
            cldDate2.DateTime = Value
        End Set
    End Property

    <System.ComponentModel.BrowsableAttribute(False),
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property PeriodID() As String
        Get
            Return cmbPeriodID.Text
        End Get
        Set(ByVal Value As String)
            cmbPeriodID.Text = Value
        End Set
    End Property

    <System.ComponentModel.BrowsableAttribute(False),
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property PeriodID1() As String
        Get
            ' Comes from the picker's date, not from the combo text, so it can differ from
            ' PeriodID after a manual date edit.
            Return JS_GetPeriodID(Date1)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False),
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property PeriodID2() As String
        Get
            Return JS_GetPeriodID(Date2)
        End Get
    End Property

    Public Property PeriodTitle() As String
        Get
            Return lblPeriod.Text
        End Get
        Set(ByVal Value As String)
            lblPeriod.Text = Value
        End Set
    End Property

    Public Property PeriodIDEnable() As Boolean
        Get
            Return cmbPeriodID.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cmbPeriodID.Enabled = Value
        End Set
    End Property

    Public Property Date1Enable() As Boolean
        Get
            Return cldDate1.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cldDate1.Enabled = Value
        End Set
    End Property

    Public Property Date2Enable() As Boolean
        Get
            Return cldDate2.Enabled
        End Get
        Set(ByVal Value As Boolean)
            cldDate2.Enabled = Value
        End Set
    End Property

    Public Function IsErrorValidate() As Boolean
        ' Checks only that a period was entered. Unlike IsErrorPeriod, it does not clear
        ' JS_ErrorPro and does not check for locks.
        Return JS_ErrorValidate(cmbPeriodID, "")
    End Function

    ''' <summary>
    ''' A negative pRange, including the default of -1, means iRange is used. Any other value goes
    ''' through CByte, so values above 255 raise an overflow.
    ''' </summary>
    Public Function IsErrorPeriod(Optional ByVal pRange As Integer = -1) As Boolean

        ' Clearing first leaves only the errors from this call visible.
        JS_ErrorPro.Clear()

        'Kiem tra nhap lieu
        '*******************

        'Bắt nhập Kỳ kế toán
        If JS_ErrorValidate(cmbPeriodID, "") Then Return True

        'Kiem tra kiem tra period locked
        If pRange < 0 Then
            If JS_PeriodLocked(iRange, cmbPeriodID.Text, cmbPeriodID) Then Return True
        Else
            If JS_PeriodLocked(CByte(pRange), cmbPeriodID.Text, cmbPeriodID) Then Return True
        End If


        Return False

    End Function

    Public Function IsErrorDate1() As Boolean

        JS_ErrorPro.Clear()

        ''Kiem tra nhap lieu
        ''*******************

        'Bắt nhập ngày bắt đầu
        If JS_ErrorValidate(cldDate1, "") Then Return True

        Dim Message As New JS_MsgResult With {.IsTrue = False}
        Dim vPara As New JS_ParaFR

        ' The start date is sent in Date1 with an empty MenuID and iRange as the filter.
        With vPara
            .MenuID = ""
            .iFilter = iRange
            .Date1 = cldDate1.DateTime
        End With
        ' A lock is reported through IsTrue, and its Msg text is shown on the picker.
        Message = JS_DateLocked(vPara)
        If Message.IsTrue Then
            JS_ErrorPro.SetError(cldDate1, Message.Msg)
            Return True
        End If


        Return False

    End Function

    Public Function IsErrorDate2() As Boolean

        JS_ErrorPro.Clear()
        ''Kiem tra nhap lieu
        ''*******************

        'Bắt nhập ngày kết thúc
        If JS_ErrorValidate(cldDate2, "") Then Return True

        Dim Message As New JS_MsgResult With {.IsTrue = False}
        Dim vPara As New JS_ParaFR

        With vPara
            .MenuID = ""
            .iFilter = iRange
            ' The end date is also sent in the Date1 field, the same field IsErrorDate1 fills.
            .Date1 = cldDate2.DateTime
        End With
        Message = JS_DateLocked(vPara)
        If Message.IsTrue Then
            JS_ErrorPro.SetError(cldDate2, Message.Msg)
            Return True
        End If


        Return False

    End Function


    Public Sub DataLoad()

        ' The loader binds its period list into this control's combo box.
        Dim cls = New AD_cmbPeriodList
        With cls
            .Combo = Me.cmbPeriodID
            .iRange = iRange
            .iPeriodic = iPeriodic
            .DataLoad()
        End With


        ' Setting the text fires cmbPeriodID_TextChanged, so both dates take the matching period's
        ' values right after loading.
        cmbPeriodID.Text = JS_PeriodID
        cmbPeriodID.Focus()
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The control always resizes itself to 40 on load, whatever height the host or designer
        ' gave it.
        Me.Height = 40
    End Sub

    Private Sub cmbPeriodID_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbPeriodID.TextChanged
        ' Any text change that matches a period, typed or set in code, overwrites both dates with the
        ' selected period's Date1 and Date2 columns, so manual date edits are lost whenever the period changes.
        Dim vDate1 As Object = cmbPeriodID.GetColumnValue("Date1")
        Dim vDate2 As Object = cmbPeriodID.GetColumnValue("Date2")
        If vDate1 IsNot Nothing AndAlso Not IsDBNull(vDate1) Then cldDate1.DateTime = CDate(vDate1)
        If vDate2 IsNot Nothing AndAlso Not IsDBNull(vDate2) Then cldDate2.DateTime = CDate(vDate2)
        ' This is raised after both dates are updated, so listeners already see the new dates.
        Me.OnTextChanged(e)
    End Sub

    Private Sub cldDate1_Validated(sender As System.Object, e As System.EventArgs) Handles cldDate1.Validated
        ' Example: with Date1 moved to the 20th and Date2 on the 15th, the day difference is -5,
        ' so Date2 is pulled up to the 20th. Equal days give 0 and leave both dates unchanged.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then cldDate2.DateTime = cldDate1.DateTime
    End Sub
    Private Sub cldDate2_Validated(sender As System.Object, e As System.EventArgs) Handles cldDate2.Validated
        ' This is the mirror rule: an end date before the start date drags the start date back, so
        ' the picker just edited keeps its value.
        If DateDiff(DateInterval.Day, cldDate1.DateTime, cldDate2.DateTime) < 0 Then cldDate1.DateTime = cldDate2.DateTime
    End Sub

    Private Sub cldDate1_TextChanged(sender As System.Object, e As System.EventArgs) Handles cldDate1.TextChanged
        ' Forwarding lets a host subscribed to this control's TextChanged react to date edits as
        ' well as to period changes.
        Me.OnTextChanged(e)
    End Sub
    Private Sub cldDate2_TextChanged(sender As System.Object, e As System.EventArgs) Handles cldDate2.TextChanged
        Me.OnTextChanged(e)
    End Sub
End Class
