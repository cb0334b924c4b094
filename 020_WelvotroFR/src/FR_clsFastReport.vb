' Keeps report definitions in the database, writes a report's stored file to disk, and manages
' per-user print settings and per-object translated text for that report. FR_clsFastReport holds
' the report list and user settings. FR_clsFastReportField holds one report record.
' FR_clsFastReportLang loads the report file into FastReport and merges stored translations with
' the objects in it. Every database call goes through the shared JS_Common.JS_Svr object in a
' fixed order: command type, procedure name, clear parameters, add parameters, execute. Option
' Compare Text makes "=" string comparisons case-insensitive, so BaseName "text" also matches
' "Text".
Option Compare Text

Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports Welvotro.AP
Imports Welvotro.CL
Imports Welvotro.Libs
Imports Welvotro.Svr

Public Class FR_clsFastReport
#Region " Defind Variant "

    Public Property UserID As String
    Public Property FRField As FR_clsFastReportField
    Public Property ReportList As DataTable
    Public Property ReportBind As BindingSource
    Public Property UserData As DataTable

    Public Sub New()
        ' UserID starts as the login ID. DataLoad, UserLoad, UserDel and UserSave send it, but
        ' ReportLoad does not.
        Me.UserID = JS_Common.JS_LoginID
        Me.FRField = New FR_clsFastReportField
        Me.UserData = New DataTable
        Me.ReportList = New DataTable
        Me.ReportBind = New BindingSource
    End Sub

    ''' <summary>
    ''' Sends blank ReportID and UserID instead of filters, so the procedure decides what a blank
    ''' means. ReportList is replaced by a new table and rebound, so the old table is no longer
    ''' referenced here.
    ''' </summary>
    Public Sub ReportLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReport_List"
            .SqlParaClear()
            .SqlParaAdd("@ReportID", "")
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            .SqlParaAdd("@UserID", "")
            .SqlParaAdd("@IsWelvotro", JS_Common.JS_IsWelvotro)

            Me.ReportList = .ReturnDataTable
            Me.ReportBind.DataSource = Me.ReportList
        End With
    End Sub

    ''' <summary>
    ''' 複製報表
    ''' </summary>
    Function DataCopy() As DataRow
        ' Copies the row at the binding's current position. The copy gets a fresh MRowID so it is
        ' a separate record, and FRField.iRow + 1 as iRow; for example, a field iRow of 2 gives
        ' the copy 3.
        DataCopy = JS_Data.JS_CopyRow(Me.ReportList, Me.ReportBind.Position)

        With DataCopy
            .Item("MRowID") = JS_Funs.JS_NewID
            .Item("iRow") = Me.FRField.iRow + 1
        End With

        ' Moves the selection to the last row of the list.
        Me.ReportBind.Position = Me.ReportBind.Count - 1
    End Function

    ''' <summary>
    ''' Same procedure as ReportLoad, but filtered by FRField.ReportID and this object's UserID.
    ''' </summary>
    Public Sub DataLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReport_List"
            .SqlParaClear()
            .SqlParaAdd("@ReportID", Me.FRField.ReportID)
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            .SqlParaAdd("@UserID", Me.UserID)
            .SqlParaAdd("@IsWelvotro", JS_Common.JS_IsWelvotro)

            Me.ReportList = .ReturnDataTable
            Me.ReportBind.DataSource = Me.ReportList
        End With
    End Sub

    ''' <summary>
    ''' 獲取並校驗文件
    ''' </summary>
    Function ReportFile() As Boolean
        ' Reloads FRField by its MRowID, so MRowID must be set before calling.
        Me.FRField.DataGet()
        ' With FolderName "Sales" and FileName "a.frx" this gives "<app dir>\Report\Sales\a.frx".
        ' An empty FolderName gives "<app dir>\Report\a.frx".
        Me.FRField.FilePath = My.Application.Info.DirectoryPath & "\Report\" & IIf(Me.FRField.FolderName.Equals(""), "", Me.FRField.FolderName & "\") & Me.FRField.FileName
        Dim _Byte() As Byte = Nothing
        _Byte = Me.FRField.FileSource
        ' Bytes are written only when the record has stored content. Otherwise the result depends
        ' on a file already at that path.
        If _Byte IsNot Nothing Then Call JS_Funs.JS_Byte2File(_Byte, Me.FRField.FilePath)

        If SV.Libs.JS_FileExists(Me.FRField.FilePath) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 加載用戶信息
    ''' </summary>
    Public Sub UserLoad()
        ' Replaces UserData with the settings stored for this ReportID and UserID. UserSave later
        ' sends this same table back.
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportUser_Load"
            .SqlParaClear()
            .SqlParaAdd("@ReportID", Me.FRField.ReportID)
            .SqlParaAdd("@UserID", Me.UserID)

            Me.UserData = .ReturnDataTable
        End With
    End Sub

    ''' <summary>
    ''' Deletes the settings for the current ReportID and UserID pair and returns ExecNonTrans's
    ''' result.
    ''' </summary>
    Public Function UserDel() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportUser_Del"
            .SqlParaClear()
            .SqlParaAdd("@ReportID", Me.FRField.ReportID)
            .SqlParaAdd("@UserID", Me.UserID)

            Return .ExecNonTrans
        End With
    End Function

    Function UserSave() As Boolean
        ' Marks every unchanged, non-deleted row as Added and commits pending edits, so TableSave
        ' sends each remaining row to the save procedure even if it was not edited. Deleted rows
        ' keep their state.
        For i As Integer = 0 To Me.UserData.Rows.Count - 1
            If (Me.UserData.Rows(i).RowState = DataRowState.Deleted) Then
                Continue For
            Else
                If Me.UserData.Rows(i).RowState = DataRowState.Unchanged Then
                    Me.UserData.Rows(i).SetAdded()
                End If
                Me.UserData.Rows(i).EndEdit()
            End If
        Next

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportUser_Save"
            .SqlParaClear()
            ' Parameters given a column name bind to that UserData column for each row. UserID is
            ' one fixed value for all rows.
            .SqlParaAdd("@iRowID", SqlDbType.Int, 8, "iRowID")
            .SqlParaAdd("@MRowID", SqlDbType.VarChar, 20, "MRowID")
            .SqlParaAdd("@UserID", Me.UserID)
            .SqlParaAdd("@Printer", SqlDbType.VarChar, 200, "Printer")
            .SqlParaAdd("@PaperSizeH", SqlDbType.Int, 18, "PaperSizeH")
            .SqlParaAdd("@PaperSizeW", SqlDbType.Int, 18, "PaperSizeW")
            .SqlParaAdd("@PaperLeft", SqlDbType.Int, 18, "PaperLeft")
            .SqlParaAdd("@PaperSource", SqlDbType.Int, 18, "PaperSource")
            .SqlParaAdd("@iRow", SqlDbType.TinyInt, 8, "iRow")

            Return .TableSave(Me.UserData)
        End With
    End Function
#End Region
End Class

''' <summary>
''' Holds one report record. Strings default to "" and numbers to 0, so an object that was never
''' loaded has FileSource as its only Nothing value.
''' </summary>
Public Class FR_clsFastReportField
#Region " Defind Variable "
    Public Property MRowID As String = ""
    Public Property ReportID As String = ""
    Public Property ReportName As String = ""
    Public Property ReportName1 As String = ""
    Public Property ReportName2 As String = ""
    Public Property ReportTitle As String = ""
    Public Property ReportTitle1 As String = ""
    Public Property ReportTitle2 As String = ""
    Public Property FolderName As String = ""
    Public Property FileName As String = ""
    Public Property FileSource As Byte() = Nothing
    Public Property FilePath As String = ""
    Public Property CZID As String = ""
    Public Property Printer As String = ""
    Public Property PageSizeH As Integer = 0
    Public Property PageSizeW As Integer = 0
    Public Property PageLeft As Integer = 0
    Public Property PaperSource As Byte = 0
    Public Property iRow As Byte = 0
#End Region

#Region " Defind Methods "

    ''' <summary>
    ''' 獲取報表數據
    ''' </summary>
    Sub DataGet()
        ' Fetches the record for MRowID. When the call returns Nothing or no rows, every property
        ' keeps its previous value.
        Dim _Table As New DataTable
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReport_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.MRowID)
            .SqlParaAdd("@LangID", JS_Common.JS_LangID)
            .SqlParaAdd("@UserID", JS_Common.JS_LoginID)

            _Table = .ReturnDataTable
        End With

        If ((_Table Is Nothing = False) AndAlso (_Table.Rows.Count > 0)) Then
            ' Only FileSource is checked for DBNull below. The other columns are converted
            ' directly to the property types.
            Me.ReportID = _Table.Rows(0).Item("ReportID")
            Me.ReportName = _Table.Rows(0).Item("ReportName")
            Me.ReportName1 = _Table.Rows(0).Item("ReportName1")
            Me.ReportName2 = _Table.Rows(0).Item("ReportName2")
            Me.ReportTitle = _Table.Rows(0).Item("ReportTitle")
            Me.ReportTitle1 = _Table.Rows(0).Item("ReportTitle1")
            Me.ReportTitle2 = _Table.Rows(0).Item("ReportTitle2")
            Me.FolderName = _Table.Rows(0).Item("FolderName")
            Me.FileName = _Table.Rows(0).Item("FileName")
            Me.CZID = _Table.Rows(0).Item("CZID")
            ' iRow is a Byte, so the conversion needs a value from 0 to 255.
            Me.iRow = _Table.Rows(0).Item("iRow")

            Me.Printer = _Table.Rows(0).Item("Printer")
            ' The PaperSize and PaperLeft columns fill the PageSize and PageLeft properties.
            Me.PageSizeH = _Table.Rows(0).Item("PaperSizeH")
            Me.PageSizeW = _Table.Rows(0).Item("PaperSizeW")
            Me.PageLeft = _Table.Rows(0).Item("PaperLeft")
            Me.PaperSource = _Table.Rows(0).Item("PaperSource")

            ' A null FileSource sets the property to Nothing.
            If _Table.Rows(0).Item("FileSource") Is DBNull.Value = False Then
                Me.FileSource = _Table.Rows(0).Item("FileSource")
            Else
                Me.FileSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes by MRowID alone and returns ExecNonTrans's result.
    ''' </summary>
    Public Function DataDel() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReport_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.MRowID)

            Return .ExecNonTrans
        End With
    End Function

    Public Function DataSave(ByVal _IsUpdate As Boolean) As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReport_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.MRowID)
            .SqlParaAdd("@ReportID", Me.ReportID)
            .SqlParaAdd("@ReportName1", Me.ReportName1)
            .SqlParaAdd("@ReportName2", Me.ReportName2)
            .SqlParaAdd("@ReportTitle1", Me.ReportTitle1)
            .SqlParaAdd("@ReportTitle2", Me.ReportTitle2)
            .SqlParaAdd("@FolderName", Me.FolderName)
            .SqlParaAdd("@FileName", Me.FileName)
            ' Nothing becomes SqlBinary.Null so the parameter carries a database null. IIf
            ' evaluates both branches, which is harmless here.
            .SqlParaAdd("@FileSource", IIf(Me.FileSource Is Nothing = True, Data.SqlTypes.SqlBinary.Null, Me.FileSource))
            .SqlParaAdd("@CZID", Me.CZID)
            .SqlParaAdd("@iRow", Me.iRow)
            .SqlParaAdd("@IsUpdate", _IsUpdate)

            Return .ExecNonTrans
        End With
    End Function
#End Region
End Class

''' <summary>
''' Reads translation rows for a report and matches them to the text objects of its loaded
''' FastReport file.
''' </summary>
Public Class FR_clsFastReportLang
#Region " Defind Variant "
    Public Property InfoFR As FR_clsFastReport
    Public Property ListData As DataTable
    Public Property ListBind As BindingSource
    ''' <summary>
    ''' Filled only by GetLang, from the path that ReportFile builds.
    ''' </summary>
    Private Property Report As FastReport.Report

    Sub New()
        Me.InfoFR = New FR_clsFastReport
        Me.Report = New FastReport.Report
        Me.ListData = New DataTable
        Me.ListBind = New BindingSource
    End Sub

    ''' <summary>
    ''' The order matters. LangLoad must fill ListData before LangSet applies the stored texts to
    ''' objects; LangGet then rebuilds ListData from the report. The result is that objects no
    ''' longer in the file drop out, and new objects appear with an empty ObjectText2.
    ''' </summary>
    Sub GetLang()
        Me.Report.Load(Me.InfoFR.FRField.FilePath)
        '從數據庫加載對象語言信息
        LangLoad()

        '設置對象語言信息
        LangSet()

        '獲取對象語言信息
        LangGet()
    End Sub

    ''' <summary>
    ''' Replaces ListData with the rows for the current MRowID and rebinds. Its columns form the
    ''' schema that the single-object LangGet needs for new rows.
    ''' </summary>
    Sub LangLoad()
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportLang_Get"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.InfoFR.FRField.MRowID)

            Me.ListData = .ReturnDataTable
            Me.ListBind.DataSource = Me.ListData
        End With
    End Sub

    ''' <summary>
    ''' Deletes every translation row stored under the current MRowID.
    ''' </summary>
    Function LangDel() As Boolean
        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportLang_Del"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.InfoFR.FRField.MRowID)

            Return .ExecNonTrans
        End With
    End Function

    Function LangSave() As Boolean
        ' Same pattern as UserSave: all non-deleted rows are sent as inserts. MRowID is a fixed
        ' parameter, and the object columns bind per row.
        For i As Integer = 0 To Me.ListData.Rows.Count - 1
            If (Me.ListData.Rows(i).RowState = DataRowState.Deleted) Then
                Continue For
            Else
                If Me.ListData.Rows(i).RowState = DataRowState.Unchanged Then
                    Me.ListData.Rows(i).SetAdded()
                End If
                Me.ListData.Rows(i).EndEdit()
            End If
        Next

        With JS_Common.JS_Svr
            .SqlCmdType = CommandType.StoredProcedure
            .SqlText = "FR_spFastReportLang_Save"
            .SqlParaClear()
            .SqlParaAdd("@MRowID", Me.InfoFR.FRField.MRowID)
            .SqlParaAdd("@ObjectName", SqlDbType.VarChar, 50, "ObjectName")
            .SqlParaAdd("@ObjectText1", SqlDbType.NVarChar, 250, "ObjectText1")
            .SqlParaAdd("@ObjectText2", SqlDbType.NVarChar, 250, "ObjectText2")

            Return .TableSave(Me.ListData)
        End With
    End Function

    ''' <summary>
    ''' A name that is missing, or that belongs to a non-text object, gives Nothing from TryCast and
    ''' is skipped. The stored text is kept in NullValue so LangGet can read it back.
    ''' </summary>
    Private Sub LangSet()
        For Each _Row As DataRow In Me.ListData.Rows
            Dim _TextR As FastReport.TextObject = TryCast(Me.Report.FindObject(_Row.Item("ObjectName")), FastReport.TextObject)

            If _TextR Is Nothing = False Then
                _TextR.NullValue = _Row.Item("ObjectText2")
            End If
        Next
    End Sub

    Private Sub LangGet()
        ' Rows.Clear removes the rows outright instead of marking them Deleted.
        Me.ListData.Rows.Clear()

        For Each _ReportObj In Me.Report.AllObjects
            ' Cell objects are also cast to TextObject; FastReport table cells derive from it.
            If _ReportObj.BaseName = "Text" OrElse _ReportObj.BaseName = "Cell" Then
                Dim _Text As FastReport.TextObject = CType(_ReportObj, FastReport.TextObject)

                If _Text.Width <= 0 Then
                    Continue For
                ElseIf _Text.Text = "" Then
                    Continue For
                ElseIf _Text.Text.ToString.StartsWith("[") = True AndAlso _Text.Text.ToString.EndsWith("]") = True Then
                    Continue For
                End If

                LangGet(_Text)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The parameter is Object, so Name, Text and NullValue are resolved at run time. The new row
    ''' takes the current MRowID, and ObjectText2 falls back to "" through JS_IsNull.
    ''' </summary>
    Private Sub LangGet(ByVal _Obj As Object)
        Dim _Row As DataRow = Me.ListData.NewRow
        With _Row
            .Item("MRowID") = Me.InfoFR.FRField.MRowID
            .Item("ObjectName") = _Obj.Name
            .Item("ObjectText1") = _Obj.Text
            .Item("ObjectText2") = JS_Funs.JS_IsNull(_Obj.NullValue, "")
        End With

        Me.ListData.Rows.Add(_Row)
    End Sub
#End Region
End Class
