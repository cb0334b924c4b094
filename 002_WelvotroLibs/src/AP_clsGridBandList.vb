' Holds one grid's band settings and moves them to and from the database through stored procedures
' run on the shared JS_Common.JS_SVR object. The properties hold the fields of the current band
' row and are sent as parameters. Each method sets the command type and text on that shared object
' and calls SqlParaClear before adding its own parameters. DataLoad needs GridID set first, and
' DataAdd reads the table and position that DataLoad sets up.
Imports Welvotro.SVR

Public Class AP_clsGridBandList
    Public Property GridID As String
    Public Property iRowID As Integer
    Public Property BandCaption1 As String
    Public Property BandCaption2 As String
    Public Property BandIndex As Byte
    Public Property BandTips1 As String
    Public Property BandTips2 As String
    Public Property IsVisible As Boolean
    Public Property ListBand As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Strings start empty and ListBand starts as a new table, so none is Nothing before the first
    ''' load.
    ''' </summary>
    Public Sub New()
        Me.GridID = ""
        Me.iRowID = 0
        Me.BandCaption1 = ""
        Me.BandCaption2 = ""
        Me.BandIndex = 0
        Me.BandTips1 = ""
        Me.BandTips2 = ""
        Me.IsVisible = True
        Me.ListBand = New DataTable
        Me.ListBind = New BindingSource
    End Sub
    ''' <summary>
    ''' Replaces ListBand with the returned table and points ListBind at it, so bound controls show
    ''' the new rows.
    ''' </summary>
    Public Sub DataLoad()
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridBand_Get"
            .SqlParaClear()
            .SqlParaAdd("@GridID", Me.GridID)
            Me.ListBand = .ReturnDataTable
            Me.ListBind.DataSource = Me.ListBand
        End With
    End Sub
    Public Function DataDel() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridBand_Del"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", Me.iRowID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Copies the ListBand row at ListBind's current position, passes it to JS_FixNull, and returns
    ''' it as Object.
    ''' </summary>
    Public Function DataAdd() As Object
        Dim dr As DataRow
        dr = JS_Data.JS_CopyRow(Me.ListBand, Me.ListBind.Position)
        JS_Data.JS_FixNull(dr)
        Return dr
    End Function
    ''' <summary>
    ''' Sends only GridID, so it acts on the grid as a whole rather than on one band.
    ''' </summary>
    Public Function DataAuto() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridBand_Auto"
            .SqlParaClear()
            .SqlParaAdd("@GridID", Me.GridID)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends every property, so all of them should hold the intended values before the call.
    ''' BandIndex is a Byte, so it holds only 0 to 255.
    ''' </summary>
    Public Function DataSave() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridBand_Save"
            .SqlParaClear()
            .SqlParaAdd("@GridID", Me.GridID)
            .SqlParaAdd("@iRowID", Me.iRowID)
            .SqlParaAdd("@BandCaption1", Me.BandCaption1)
            .SqlParaAdd("@BandCaption2", Me.BandCaption2)
            .SqlParaAdd("@BandIndex", Me.BandIndex)
            .SqlParaAdd("@BandTips1", Me.BandTips1)
            .SqlParaAdd("@BandTips2", Me.BandTips2)
            .SqlParaAdd("@IsVisible", Me.IsVisible)
            Return .ExecNonTrans
        End With
    End Function
    ''' <summary>
    ''' Sends only iRowID and BandIndex, changing one band's position without sending its other
    ''' fields.
    ''' </summary>
    Public Function DataIndex() As Boolean
        With JS_Common.JS_SVR
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "AP_spGridBand_Index"
            .SqlParaClear()
            .SqlParaAdd("@iRowID", Me.iRowID)
            .SqlParaAdd("@BandIndex", Me.BandIndex)
            Return .ExecNonTrans
        End With
    End Function
End Class
