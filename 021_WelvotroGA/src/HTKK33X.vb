' Fills an Excel template with VAT invoice rows grouped by VAT group and saves a copy in the
' user's documents folder. Callers set SQL and IsOutput, then call Export. IsOutput chooses the
' template, the column list and the groups GroupLoad reads (codes starting with R or V).
' DetailLoad runs the caller's SQL, whose rows must carry GroupID, iRank, InvDate, InvNo and every
' HTKKCol column. Export writes each group's rows in group order and inserts sheet rows so the
' template's layout below is pushed down.
Imports DevExpress.Spreadsheet
Imports System.IO
Imports System.Xml.XPath
Imports System.Drawing.Text
Imports System.Math
Imports Welvotro.Libs
Imports Welvotro.SVR

Public Class HTKK33X
  ''' <summary>
  ''' Blank rows left between one group's block and the next. With iFirsRow and iFirsCol, writing
  ''' starts at row 18, column 2.
  ''' </summary>
  Private Property iStep As Integer = 3
  Private Property iFirsCol As Integer = 2
  Private Property iFirsRow As Integer = 18
  Private Property dtGroup As New DataTable
  Private Property dtDetail As New DataTable
  Private Property HTKKCol As String()

  Private Property FileName As String
  Public Property SQL As String
  Public Property IsOutput As Boolean

  Private Sub GroupLoad()
    Dim sql As String
    If Me.IsOutput Then
      ' Output lists have no VatPer, so 10 columns are written here against 11 for input lists.
      Me.HTKKCol = New String() {"iRank", "InvForm", "InvSeri", "InvNo", "InvDate", "InvName", "InvCode", "InvRemark", "BaseAmtBefVat", "BaseAmtVat"}
      Me.FileName = Application.StartupPath & "\Temp\BR320.xls"
      sql = "SELECT CodeID AS GroupID, CodeName1 AS GroupName FROM dbo.AP_ftSystemList('VatGroupID') WHERE (CodeID LIKE 'R%') ORDER BY CodeID"
    Else
      Me.HTKKCol = New String() {"iRank", "InvForm", "InvSeri", "InvNo", "InvDate", "InvName", "InvCode", "InvRemark", "BaseAmtBefVat", "VatPer", "BaseAmtVat"}
      Me.FileName = Application.StartupPath & "\Temp\MV320.xls"
      sql = "SELECT CodeID AS GroupID, CodeName1 AS GroupName FROM dbo.AP_ftSystemList('VatGroupID') WHERE (CodeID LIKE 'V%') ORDER BY CodeID"
    End If


    With JS_SVR
      .SqlCmdType = CommandType.Text
      .SqlText = sql
      .SqlParaClear()

      Me.dtGroup = .ReturnDataTable()
    End With
  End Sub
  Private Sub DetailLoad()

    With JS_SVR
      .SqlCmdType = CommandType.Text
      .SqlText = Me.SQL
      .SqlParaClear()

      Me.dtDetail = .ReturnDataTable()
    End With

  End Sub
  Private Function ExcelFile()
    Return JS_OpenExcel(FileName)
  End Function
  Public Sub Export()
    Call Me.GroupLoad()
    Call Me.DetailLoad()

    ' With no detail rows the export ends before Excel is opened.
    If Me.dtDetail.Rows.Count <= 0 Then
      JS_MsgBox("Không có gì để Export cả.", MsgBoxStyle.OkOnly, JS_MsgImage.INFO, JS_MsgButton.Continue)
      Exit Sub
    End If

    Dim iRowIns As Integer = Me.iFirsRow
    Try
      Dim Excel = ExcelFile()
      With Excel
        .Visible = True
        .Sheets(1).Select
        For Each roww As DataRow In Me.dtGroup.Rows

          Dim GroupID As String = CType(roww("GroupID"), String)

          Dim Rs = (From row In Me.dtDetail
                    Select w = New With {.row = row, .GroupID = row.Field(Of String)("GroupID")}
                    Where w.GroupID.Equals(GroupID)
                    Order By w.row.Field(Of Integer)("iRank"), w.row.Field(Of Date)("InvDate"), w.row.Field(Of String)("InvNo")
                    Select w.row)

          If Rs.Count > 0 Then
            Dim dt As New DataTable
            dt = Rs.CopyToDataTable()
            For row As Integer = 0 To dt.Rows.Count - 1
              For Col As Integer = 0 To Me.HTKKCol.Length - 1
                .Cells(iRowIns, Col + Me.iFirsCol) = dt.Rows(row)(Me.HTKKCol(Col))
              Next Col
              ' For example, a group of 2 rows writes row 18, inserts a row at 19, writes row 19
              ' and leaves the loop, and the step then moves to row 22. An empty group still
              ' advances by 3. Shift -4121 is Excel's xlShiftDown.
              If row = dt.Rows.Count - 1 Then Exit For
              .Rows(CType(iRowIns + 1, String) & ":" & CType(iRowIns + 1, String)).Select()
              .Selection.Insert(Shift:=-4121)
              iRowIns = iRowIns + 1
            Next row
          End If
          iRowIns = iRowIns + Me.iStep
        Next roww
      End With

      Dim info As New FileInfo(Me.FileName)
      Dim FilePath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
      FilePath = FilePath & "\" & info.Name
      info = Nothing
      info = New FileInfo(FilePath)
      ' An existing file of the same name is deleted first, so SaveAs writes to a free path.
      If JS_FileExists(FilePath) Then
        info.Delete()
      End If
      Excel.ActiveWorkbook.SaveAs(Filename:=FilePath)

      Excel = Nothing
      info = Nothing
    Catch ex As Exception
      JS_MsgBox(ex.Message, MsgBoxStyle.OkOnly, JS_MsgImage.ERR, JS_MsgButton.Continue)
    End Try
  End Sub
End Class
