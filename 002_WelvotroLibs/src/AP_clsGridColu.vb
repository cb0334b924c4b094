''' <summary>
''' Holds the settings of one grid column: its identity (GridID, iRowID, ColName, ColField),
''' captions, width and bounds, type, editor, format, position and display flags. The constructor
''' starts width at 100, ColType at 4, NumMin and NumMax at -1, the strings empty, and every flag,
''' IsVisible included, at False. AP_clsGridEditor reads these fields into the parameters of its
''' save, auto-save, index, delete and duplicate-check calls.
''' </summary>
Public Class AP_clsGridColu
    Public Property GridID As String
    Public Property iRowID As Integer
    Public Property ColName As String
    Public Property ColField As String
    Public Property GridCaption As String
    Public Property PivotCaption As String
    Public Property ColWidth As Integer
    Public Property MinWidth As Integer
    Public Property ColType As Byte
    Public Property ColEditor As Byte
    Public Property ColFormat As String
    Public Property ColIndex As Integer
    Public Property ColBand As Byte
    Public Property ColTips As String
    Public Property NumMin As Integer
    Public Property NumMax As Integer
    Public Property IsSum As Boolean
    Public Property IsGroup As Boolean
    Public Property IsMerge As Boolean
    Public Property IsFixed As Boolean
    Public Property IsFixedWidth As Boolean
    Public Property IsAllowEdit As Boolean
    Public Property IsExcelUpdate As Boolean
    Public Property IsVisible As Boolean

    Public Sub New()
        GridID = ""
        iRowID = 0
        ColName = ""
        ColField = ""
        GridCaption = ""
        PivotCaption = ""
        ColWidth = 100
        MinWidth = 0
        ColType = 4
        ColEditor = 0
        ColFormat = ""
        ColIndex = 0
        ColBand = 0
        ColTips = ""
        NumMin = -1
        NumMax = -1
        IsSum = False
        IsGroup = False
        IsMerge = False
        IsFixed = False
        IsFixedWidth = False
        IsAllowEdit = False
        IsExcelUpdate = False
        IsVisible = False
    End Sub
End Class
