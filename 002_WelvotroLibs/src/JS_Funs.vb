Option Compare Text

''' <summary>
''' Các Hàm dành cho Dữ liệu
''' </summary>
Public Module JS_Data
    ''' <summary>
    ''' Trả về Một bảng dữ liệu
    ''' Nếu truyền vào 1 Linq query không có dữ liệu thì sẽ trả về bảng rỗng.
    ''' </summary>
    ''' <param name="qry">Một Linq lq. </param>
    ''' <param name="dt">Khi qry rỗng thì dt.Clone sẽ được trả về.</param>
    <System.Runtime.CompilerServices.Extension> Public Function JS_Linq2Table(ByVal qry As EnumerableRowCollection(Of DataRow), ByVal dt As DataTable) As DataTable
        ' CopyToDataTable throws on an empty source, so an empty query returns dt.Clone, which
        ' has the columns but no rows.
        If qry.Count > 0 Then
            Return (qry.CopyToDataTable())
        End If
        Return dt.Clone
    End Function
    ''' <summary>
    ''' Tìm vị trí bắt đầu của giá trị trong 1 bảng dữ liệu
    ''' </summary>
    ''' <param name="data">Bảng dữ liệu cần tìm.</param>
    ''' <param name="colName">Tên cột sẽ tìm.</param>
    ''' <param name="findValue">Giá trị tương ứng với tên cột cần tìm.</param>
    ''' <returns>Nếu thành công sẽ trả vè số dòng (>=0), nếu lỗi sẽ trả về giá trị nhó hơn 0</returns>
    Public Function JS_FindInTable(ByVal data As DataTable, ByVal colName As String, ByVal findValue As Object) As Integer
        Dim rel As Integer = -1
        If data Is Nothing Then Return rel
        If JS_IsNull(colName, "").Equals("") Then Return rel
        If JS_IsNull(findValue, "").Equals("") Then Return rel
        ' Dates match by calendar day only, and the time of day is ignored. Every branch
        ' returns the index of the first matching row, or -1.
        If data.Columns(colName).DataType Is Type.GetType("System.DateTime") Then
            If Not IsDate(findValue) Then Return rel
            Dim dateValue As DateTime
            For i As Integer = 0 To data.Rows.Count - 1
                dateValue = data.Rows(i).Item(colName)
                If DateDiff(DateInterval.Day, dateValue, CDate(findValue)) = 0 Then rel = i
                If rel >= 0 Then Exit For
            Next

        ElseIf data.Columns(colName).DataType Is Type.GetType("System.String") Then
            Dim str, s As String
            ' Both sides are upper-cased, so text matches regardless of case.
            findValue = findValue.ToString.ToUpper
            For i As Integer = 0 To data.Rows.Count - 1
                str = data.Rows(i).Item(colName).ToString
                s = str.ToUpper
                If s.Equals(findValue) Then rel = i
                If rel >= 0 Then Exit For
            Next
        Else
            ' Numbers compare as Decimal, e.g. find value "5" matches a cell holding 5.00.
            ' Every cell in the column must convert to Decimal.
            If IsNumeric(findValue) Then
                Dim d As Decimal
                For i As Integer = 0 To data.Rows.Count - 1
                    d = data.Rows(i).Item(colName)
                    If d = CDec(findValue) Then rel = i
                    If rel >= 0 Then Exit For
                Next
            Else
                Dim str, s As String
                findValue = findValue.ToString.ToUpper
                For i As Integer = 0 To data.Rows.Count - 1
                    str = data.Rows(i).Item(colName).ToString
                    s = str.ToUpper
                    If s.Equals(findValue.ToString) Then rel = i
                    If rel >= 0 Then Exit For
                Next
            End If
        End If
        Return rel
    End Function
    ''' <summary>
    ''' Copy một dòng của chính bảng chứa dòng đó
    ''' </summary>
    ''' <param name="data">Bảng chứa dòng sẽ copy.</param>
    ''' <param name="iRow">Chỉ số dòng sẽ copy.</param>
    ''' <returns>Một Datarow đã được copy sẽ trả về hoặc nothing khi thực hiện không thành công.</returns>
    Public Function JS_CopyRow(ByVal data As DataTable, ByVal iRow As Integer) As DataRow
        ' Accepting pending changes first drops deleted rows, so iRow counts only live rows.
        data.AcceptChanges()
        ' An index at or past Rows.Count returns Nothing.
        If iRow < data.Rows.Count Then
            Dim row1 As DataRow = data.Rows(iRow)
            Dim row2 As DataRow = data.NewRow
            For j As Integer = 0 To data.Columns.Count - 1 ' coppy
                row2(j) = row1(j)
            Next j
            data.Rows.Add(row2)
            ' The added copy is marked Unchanged, so a later DataAdapter update will not
            ' insert it.
            data.AcceptChanges()
            Return row2
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Copy một dòng của bảng khác
    ''' </summary>
    ''' <param name="data">Bảng sẽ chứa dòng dữ liệu cần copy đến.</param>
    ''' <param name="row1">Dòng sẽ copy.</param>
    ''' <returns>Trả về một dòng đã copy thành công.</returns>
    Public Function JS_CopyRow(ByVal data As DataTable, ByVal row1 As DataRow) As DataRow
        data.AcceptChanges()
        Dim row2 As DataRow = data.NewRow
        ' Values are copied by position, so row1's table needs at least as many columns as
        ' data, in the same order and with compatible types.
        For j As Integer = 0 To data.Columns.Count - 1 ' coppy
            row2(j) = row1(j)
        Next j
        data.Rows.Add(row2)
        data.AcceptChanges()
        Return row2
    End Function
    ''' <summary>
    ''' Copy một riêng của 2 bảng độc lập
    ''' </summary>
    ''' <param name="row1">Row 1</param>
    ''' <param name="row2">Row 2</param>
    Public Sub JS_CopyRow(ByVal row1 As DataRow, ByVal row2 As DataRow)

        Dim data As DataTable = row1.Table
        ' The loop follows row1's columns by position, so row2 must have at least that many
        ' compatible columns.
        For j As Integer = 0 To data.Columns.Count - 1 ' coppy
            row2(j) = row1(j)
        Next
    End Sub
    ''' <summary>
    ''' Copy một dòng của bảng khác
    ''' </summary>
    ''' <param name="row1">Dòng được copy.</param>
    ''' <returns>Trả về một dòng mới đã copy (chưa được thêm vào bảng).</returns>
    Public Function JS_CopyRow(ByVal row1 As DataRow) As DataRow

        Dim data As DataTable = row1.Table
        ' NewRow gives a detached row; the caller must add it to a table.
        Dim row2 As DataRow = row1.Table.NewRow()
        For j As Integer = 0 To data.Columns.Count - 1 ' coppy
            row2(j) = row1(j)
        Next
        Return row2
    End Function
    ''' <summary>
    ''' Cập nhật một row của bảng bằng một row của bảng khác. Hai bảng phải có các cột giống nhau.
    ''' Với từng cột, nếu giá trị của cột ở row1=cột ở row2 thì hai cột này được coi là giống nhau.
    ''' </summary>
    ''' <param name="row1">Row chứa dữ liệu update vào Row khác.</param>
    ''' <param name="row2">Row bị cập nhật sẽ được update.</param>
    ''' <param name="priCol">Là cột xác định row cần update.</param>
    ''' <returns>Trả về row2 đã được cập nhật; nếu row2 = nothing thì trả về nothing; nếu row1 = nothing, priCol = ""
    ''' hoặc priCol ở row1<>priCol ở row2 thì row2 được trả về không đổi.</returns>
    Public Function JS_UpdateRow(ByVal row1 As DataRow, ByVal row2 As DataRow, ByVal priCol As String) As DataRow
        If row2 Is Nothing Then Return Nothing
        If row1 Is Nothing Then Return row2
        If priCol.Equals("") Then Return row2
        ' Equals compares the boxed values including their type, e.g. an Integer 1 does not
        ' equal a Decimal 1.
        If Not row1.Item(priCol).Equals(row2(priCol)) Then Return row2
        Dim data As DataTable = row2.Table()
        ' Columns are matched by name from row2's table, so row1 must hold every column name
        ' of row2's table.
        For j As Integer = 0 To data.Columns.Count - 1 ' coppy
            row2.Item(data.Columns(j).ColumnName) = row1(data.Columns(j).ColumnName)
        Next j
        ' The row is marked Unchanged, so a DataAdapter will not write this update.
        row2.AcceptChanges()
        Return row2
    End Function
    ''' <summary>
    ''' Xóa một hàng (nếu có) có giá trị của cột xác định bằng giá trị cho trước.
    ''' </summary>
    ''' <param name="data">Bảng chứa dòng sẽ bị xóa.</param>
    ''' <param name="colName">Là cột xác định row cần xóa.</param>
    ''' <param name="val">Giá trị của cột.</param>
    Public Sub JS_DelRow(ByVal data As DataTable, ByVal colName As String, ByVal val As Object, Optional ByVal iKindValue As Byte = 0)
        data.AcceptChanges()
        ' Deleting changes Rows, so the loop cannot continue; it stops and calls itself again
        ' until no row matches. Each match adds one level of recursion.
        For Each row As DataRow In data.Rows
            If row.Item(colName).Equals(val) Then
                row.Delete()
                data.AcceptChanges()
                JS_DelRow(data, colName, val, iKindValue)
                Exit For
            End If
        Next row
    End Sub
    ''' <summary>
    ''' Tạo một bảng với các cột xác định.
    ''' </summary>
    ''' <param name="colList">Danh sách tên các cột sẽ tạo.</param>
    ''' <param name="colType">Kiểu của cột.</param>
    ''' <returns>Nếu thành công sẽ trả về một bảng, ngược lại sẽ là Nothing.</returns>
    Public Function JS_TableCreate(ByVal colList() As String, ByVal colType() As Byte)
        ' The two arrays must be the same length. Types 1 and 2 give Decimal, 3 gives DateTime
        ' and any other value gives String.
        If colList.Count <> colType.Count Then Return Nothing
        Dim data As New DataTable
        For i As Integer = 0 To colList.Count - 1
            Dim col As DataColumn
            Select Case colType(i)
                Case 1, 2
                    col = New DataColumn(colList(i), GetType(Decimal))
                Case 3
                    col = New DataColumn(colList(i), GetType(DateTime))
                Case Else
                    col = New DataColumn(colList(i), GetType([String]))
            End Select
            data.Columns.Add(col)
        Next
        Return data
    End Function
    ''' <summary>
    ''' Thay các giá trị Null thành các giá trị mặc định.
    ''' </summary>
    ''' <param name="data">Bảng chứa các giá trị Null.</param>
    Public Sub JS_FixNull(ByVal data As DataTable)
        ' Accepting changes first removes deleted rows, whose values could not be read in the
        ' loop.
        data.AcceptChanges()
        For Each r As DataRow In data.Rows
            JS_FixNull(r)
        Next

    End Sub
    ''' <summary>
    ''' Thay các giá trị Null thành các giá trị mặc định.
    ''' </summary>
    ''' <param name="row">Dòng chứa giá trị Null.</param>
    Public Sub JS_FixNull(ByVal row As DataRow)
        For Each c As DataColumn In row.Table.Columns
            If IsDBNull(row(c)) Then
                ' Types are matched by name, so columns of any other type keep their DBNull.
                Select Case c.DataType.Name
                    Case "Decimal", "Byte", "Boolean", "Int16", "Int32", "Int64", "Double"
                        ' The 0 is converted to the column type, so a Boolean column gets
                        ' False.
                        row(c) = 0
                    Case "String"
                        row(c) = ""
                    Case "DateTime", "Date"
                        ' Today carries the date with time 00:00.
                        row(c) = Today
                End Select
            End If
        Next c
    End Sub

End Module

Public Class JS_DocSoVN
#Region "Declare"

    Private Group() As String

#End Region
    Public Property Number As Decimal
    Public Property OrglID As String = "VND"
    Public Property IsMinus As Boolean = False
    Private Property iGroup As Byte
    Private Property GroupEven As Decimal = 0
    Private Property GroupOdd As Decimal = 0
#Region "MainFunction"
    Public Function ToWord() As String
        Dim rel As String = ""

        Call Analysis()

        ' Groups are read from the highest down to Group(1), the units.
        For i As Integer = iGroup To 1 Step -1
            rel = rel & ReadGroup(Group(i), i)
        Next

        rel = IIf(IsMinus, "Âm ", "") & rel
        rel = rel & ReadOrgl() & ReadOdd()
        ' Only the first letter is upper-cased; the rest keeps its case.
        Return rel.Substring(0, 1).ToUpper & rel.Substring(1, rel.Length - 1)
    End Function
    Private Sub Analysis()
        ' Number is made non-negative while the groups are split and the sign is kept in
        ' IsMinus; Number is set back below, so the property keeps the value it was given.
        If Number < 0 Then
            IsMinus = True
            Number = -Number
        Else
            IsMinus = False
        End If
        If Number > 0 Then
            If Number = JS_Round(Number, 0) Then
                GroupEven = Number
                GroupOdd = 0
            Else
                ' Splitting the invariant-culture text at "." keeps only the whole part
                ' whatever the current culture, e.g. 12.345 gives GroupEven 12, and the rest
                ' is rounded to two places as the cents.
                GroupEven = CDec(Number.ToString(Globalization.CultureInfo.InvariantCulture).Substring(0, Number.ToString(Globalization.CultureInfo.InvariantCulture).IndexOf(".")))
                GroupOdd = JS_Round(Number - GroupEven, 2)
            End If
        Else
            GroupEven = 0
            GroupOdd = 0
        End If
        If IsMinus Then Number = -Number

        Dim str As String = GroupEven.ToString("0")
        ' The digit count sets how many three-digit groups there are, e.g. 1234567 has 7
        ' digits and gives iGroup 3.
        Select Case str.Length
            Case Is <= 3
                iGroup = 1
            Case Is <= 6
                iGroup = 2
            Case Is <= 9
                iGroup = 3
            Case Is <= 12
                iGroup = 4
            Case Is <= 15
                iGroup = 5
            Case Is <= 18
                iGroup = 6
            Case Is <= 21
                iGroup = 7
            Case Else
                iGroup = 0
        End Select
        ReDim Group(iGroup)

        ' The highest group takes the leftover 1 to 3 leading digits and each lower group
        ' takes exactly 3, e.g. "1234567" gives Group(3)="1", Group(2)="234", Group(1)="567".
        For i As Integer = iGroup To 1 Step -1
            If iGroup = 1 Then
                Group(i) = str
            Else
                If i = iGroup Then
                    Group(i) = str.Substring(0, str.Length - (i - 1) * 3)
                ElseIf i = 1 Then
                    Group(i) = str.Substring(str.Length - 3, 3)
                Else
                    Group(i) = str.Substring(str.Length - i * 3, 3)
                End If
            End If
        Next
    End Sub
#End Region
#Region "Sub Function"
    Private Function ReadOdd() As String
        Dim rel As String = ""
        If GroupOdd = 0 Then
            rel = ""
        Else
            ' Cents become a whole number of hundredths, e.g. GroupOdd 0.35 gives "35", read
            ' "ba mươi lăm xu".
            Dim Odd As String = (GroupOdd * 100).ToString("0")
            Select Case CInt(Odd)
                Case Is < 10
                    rel = ReadChar(CInt(Odd))
                Case Is = 10
                    rel = "mười "
                Case 11, 12, 13, 14, 16, 17, 18, 19
                    rel = "mười " & ReadChar(CByte(Odd.Substring(1, 1)))
                Case 15
                    rel = "mười lăm "
                ' A one after a tens digit is read "mốt", and a five after a tens digit is
                ' read "lăm".
                Case 21, 31, 41, 51, 61, 71, 81, 91
                    rel = ReadChar(CByte(Odd.Substring(0, 1))) & "mươi mốt "
                Case Else
                    rel = ReadChar(CByte(Odd.Substring(0, 1))) & "mươi "
                    If Odd.EndsWith("5") Then
                        rel = rel & "lăm "
                    ElseIf Not Odd.EndsWith("0") Then
                        rel = rel & ReadChar(CByte(Odd.Substring(1, 1)))
                    End If
            End Select

            ' String.Equals is case-sensitive, so "xu" is used only for exactly "VND" and
            ' every other code gets "cent".
            If OrglID.Equals("VND") Then
                rel = " và " & rel & "xu"
            Else
                rel = " và " & rel & "cent"
            End If
        End If

        Return rel
    End Function
    Private Function ReadGroup(ByVal _Group As String, ByVal _iGroup As Byte) As String
        Dim rel As String
        ' An all-zero group below the highest adds nothing, not even its unit word, e.g.
        ' 1000000 reads only "một triệu".
        If _Group.Equals("000") AndAlso _iGroup < iGroup Then Return ("")
        ' A lower group starting with "00" is read with "lẻ", e.g. 1005 reads "một ngàn lẻ
        ' năm".
        If _Group.StartsWith("00") AndAlso _iGroup < iGroup Then
            rel = "lẻ "
            rel = rel & ReadChar(CInt(_Group))
        ElseIf _Group.Length = 1 Then
            rel = ReadChar(CInt(_Group))
        ElseIf _Group.Length = 2 Then
            If _Group.EndsWith("0") Then
                If _Group.Substring(0, 1).Equals("1") Then
                    rel = "mười "
                Else
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(1)
                End If
            ElseIf _Group.EndsWith("11") Then
                rel = "mười một "
            ElseIf _Group.EndsWith("1") Then
                rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(1) & "mốt "
            ElseIf _Group.EndsWith("15") Then
                rel = "mười lăm "
            ElseIf _Group.EndsWith("5") Then
                rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(1) & "lăm "
            Else
                If _Group.Substring(0, 1).Equals("1") Then
                    rel = "mười "
                    rel = rel & ReadChar(CInt(_Group.Substring(1, 1)))
                Else
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(1)
                    rel = rel & ReadChar(CInt(_Group.Substring(1, 1)))
                End If
            End If
        Else
            If _Group.EndsWith("00") Then
                rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)

            ElseIf Not _Group.StartsWith("0") AndAlso Not _Group.EndsWith("0") AndAlso _Group.Substring(1, 1).Equals("0") Then

                rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                rel = rel & "lẻ "
                rel = rel & ReadChar(CInt(_Group.Substring(2, 1)))

            ElseIf _Group.EndsWith("15") Then

                rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                rel = rel & "mười lăm "

            Else

                If _Group.EndsWith("10") Then
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                    rel = rel & "mười "
                ElseIf _Group.Substring(1, 1).Equals("1") Then
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                    rel = rel & "mười "
                    rel = rel & ReadChar(CInt(_Group.Substring(2, 1)))
                ElseIf _Group.EndsWith("1") Then
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                    rel = rel & ReadChar(CInt(_Group.Substring(1, 1))) & ReadPosition(1)
                    rel = rel & "mốt "
                ElseIf _Group.EndsWith("0") Then
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                    rel = rel & ReadChar(CInt(_Group.Substring(1, 1))) & ReadPosition(1)

                ElseIf _Group.EndsWith("5") Then
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                    rel = rel & ReadChar(CInt(_Group.Substring(1, 1))) & ReadPosition(1)
                    rel = rel & "lăm "
                Else
                    rel = ReadChar(CInt(_Group.Substring(0, 1))) & ReadPosition(2)
                    rel = rel & ReadChar(CInt(_Group.Substring(1, 1))) & ReadPosition(1)
                    rel = rel & ReadChar(CInt(_Group.Substring(2, 1)))
                End If
            End If
        End If
        ' An empty reading returns without the unit word.
        If rel.Equals("") Then Return rel
        Return rel & ReadUnit(_iGroup)
    End Function
    Private Function ReadChar(ByVal _NumChar As Byte) As String
        Select Case _NumChar
            Case 0
                Return "không "
            Case 1
                Return "một "
            Case 2
                Return "hai "
            Case 3
                Return "ba "
            Case 4
                Return "bốn "
            Case 5
                Return "năm "
            Case 6
                Return "sáu "
            Case 7
                Return "bảy "
            Case 8
                Return "tám "
            Case 9
                Return "chín "
            Case Else
                Return ""
        End Select
    End Function
    Private Function ReadUnit(ByVal _iGroup) As String
        Select Case _iGroup
            Case 2
                Return "ngàn "
            Case 3
                Return "triệu "
            Case 4
                Return "tỷ "
            Case 5
                Return "ngàn tỷ "
            Case 6
                Return "triệu tỷ "
            Case 7
                Return "tỷ tỷ "
            Case Else
                Return ""
        End Select
    End Function
    Private Function ReadPosition(ByVal _Position As Byte)
        Select Case _Position
            Case 2
                Return "trăm "
            Case 1
                Return "mươi "
            Case Else
                Return ""
        End Select
    End Function
    Private Function ReadOrgl() As String
        ' Under Option Compare Text this Select Case ignores case, so "usd" also matches
        ' "USD".
        Select Case OrglID
            Case "USD"
                Return "đô la Mỹ"
            Case "VND"
                Return "đồng."
            Case "EUR"
                Return "euro"
            Case Else
                ' An unknown currency code is written out as given.
                Return OrglID
        End Select
    End Function
#End Region
End Class
