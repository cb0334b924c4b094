' Stand-in for DevExpress Data.Filtering: filter criteria that print as filter text ([Field] = 'x', [Field] In (...)),
' the form a DataView RowFilter also reads.
Imports System.Globalization

Namespace DevExpress.Data.Filtering
    Public Enum BinaryOperatorType
        Equal = 0
        NotEqual = 1
        Greater = 2
        Less = 3
        LessOrEqual = 4
        GreaterOrEqual = 5
        [Like] = 6
    End Enum
    Public Enum GroupOperatorType
        [And] = 0
        [Or] = 1
    End Enum

    Partial Public MustInherit Class CriteriaOperator
        ''' A literal in filter syntax.
        Public Shared Function ValueText(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return "NULL"
            If TypeOf v Is Date Then Return "#" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "#"
            If TypeOf v Is Boolean Then Return If(CBool(v), "True", "False")
            If TypeOf v Is String OrElse TypeOf v Is Char OrElse TypeOf v Is Guid Then Return "'" & Convert.ToString(v).Replace("'", "''") & "'"
            If TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
            Return "'" & Convert.ToString(v).Replace("'", "''") & "'"
        End Function
        ''' Criteria text with each ? replaced by the next parameter.
        Public Shared Function Parse(criteria As String, ParamArray parameters As Object()) As CriteriaOperator
            ' Unlike DevExpress, which parses the text into an operator tree and throws on invalid
            ' syntax, this stub only replaces each ? outside single quotes with the next
            ' parameter's literal and keeps the rest as raw text, so malformed criteria pass here
            ' unchecked.
            If String.IsNullOrEmpty(criteria) Then Return Nothing
            Dim sb As New Text.StringBuilder
            Dim k = 0, inStr = False
            For Each ch In criteria
                If ch = "'"c Then inStr = Not inStr
                If ch = "?"c AndAlso Not inStr AndAlso parameters IsNot Nothing AndAlso k < parameters.Length Then
                    sb.Append(ValueText(parameters(k))) : k += 1
                Else
                    sb.Append(ch)
                End If
            Next
            Return New TextCriteria(sb.ToString())
        End Function
        Public Shared Function [And](ParamArray operands As CriteriaOperator()) As CriteriaOperator
            Return GroupOperator.Combine(GroupOperatorType.And, operands)
        End Function
        Public Shared Function [Or](ParamArray operands As CriteriaOperator()) As CriteriaOperator
            Return GroupOperator.Combine(GroupOperatorType.Or, operands)
        End Function
        Public Shared Overloads Function ToString(criteria As CriteriaOperator) As String
            Return If(criteria Is Nothing, "", criteria.ToString())
        End Function
        Public Shared Function IsNull(criteria As CriteriaOperator) As Boolean
            Return criteria Is Nothing
        End Function
        Public MustOverride Overloads Overrides Function ToString() As String
        Public Shared Operator And(a As CriteriaOperator, b As CriteriaOperator) As CriteriaOperator
            Return [And](a, b)
        End Operator
        Public Shared Operator Or(a As CriteriaOperator, b As CriteriaOperator) As CriteriaOperator
            Return [Or](a, b)
        End Operator
    End Class

    Partial Public Class TextCriteria
        Inherits CriteriaOperator
        Private ReadOnly _text As String
        Public Sub New(text As String)
            _text = text
        End Sub
        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

    Partial Public Class OperandProperty
        Inherits CriteriaOperator
        Public Property PropertyName As String
        Public Sub New(propertyName As String)
            Me.PropertyName = propertyName
        End Sub
        Public Overrides Function ToString() As String
            Return "[" & PropertyName & "]"
        End Function
    End Class

    Partial Public Class OperandValue
        Inherits CriteriaOperator
        Public Property Value As Object
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return ValueText(Value)
        End Function
    End Class

    Partial Public Class BinaryOperator
        Inherits CriteriaOperator
        Public Property LeftOperand As CriteriaOperator
        Public Property RightOperand As CriteriaOperator
        Public Property OperatorType As BinaryOperatorType
        Public Sub New(propertyName As String, value As Object)
            Me.New(propertyName, value, BinaryOperatorType.Equal)
        End Sub
        Public Sub New(propertyName As String, value As Object, type As BinaryOperatorType)
            LeftOperand = New OperandProperty(propertyName) : RightOperand = New OperandValue(value) : OperatorType = type
        End Sub
        Public Sub New(left As CriteriaOperator, right As CriteriaOperator, type As BinaryOperatorType)
            LeftOperand = left : RightOperand = right : OperatorType = type
        End Sub
        Public Overrides Function ToString() As String
            Dim op = {"=", "<>", ">", "<", "<=", ">=", "Like"}(CInt(OperatorType))
            Return LeftOperand.ToString() & " " & op & " " & RightOperand.ToString()
        End Function
    End Class

    Partial Public Class InOperator
        Inherits CriteriaOperator
        Public Property LeftOperand As CriteriaOperator
        Public ReadOnly Property Operands As New List(Of Object)
        Public Sub New(propertyName As String, values As IEnumerable)
            LeftOperand = New OperandProperty(propertyName)
            If values IsNot Nothing Then
                For Each v In values
                    Operands.Add(v)
                Next
            End If
        End Sub
        Public Sub New(propertyName As String, ParamArray values As Object())
            Me.New(propertyName, CType(values, IEnumerable))
        End Sub
        Public Overrides Function ToString() As String
            If Operands.Count = 0 Then Return "1 = 0"
            Return LeftOperand.ToString() & " In (" & String.Join(", ", Operands.Select(Function(v) ValueText(v))) & ")"
        End Function
    End Class

    Partial Public Class GroupOperator
        Inherits CriteriaOperator
        Public Property OperatorType As GroupOperatorType
        Public ReadOnly Property Operands As New List(Of CriteriaOperator)
        Public Sub New()
        End Sub
        Public Sub New(type As GroupOperatorType, ParamArray operands As CriteriaOperator())
            OperatorType = type
            Me.Operands.AddRange(operands.Where(Function(o) o IsNot Nothing))
        End Sub
        Public Sub New(ParamArray operands As CriteriaOperator())
            Me.New(GroupOperatorType.And, operands)
        End Sub
        Friend Shared Function Combine(type As GroupOperatorType, operands As CriteriaOperator()) As CriteriaOperator
            Dim l = operands.Where(Function(o) o IsNot Nothing).ToArray()
            If l.Length = 0 Then Return Nothing
            If l.Length = 1 Then Return l(0)
            Return New GroupOperator(type, l)
        End Function
        Public Overrides Function ToString() As String
            Return String.Join(If(OperatorType = GroupOperatorType.And, " And ", " Or "), Operands.Select(Function(o) "(" & o.ToString() & ")"))
        End Function
    End Class

    Partial Public Class UnaryOperator
        Inherits CriteriaOperator
        Public Property Operand As CriteriaOperator
        Public Property [IsNot] As Boolean
        Public Sub New(negate As Boolean, operand As CriteriaOperator)
            Me.IsNot = negate : Me.Operand = operand
        End Sub
        Public Overrides Function ToString() As String
            Return If([IsNot], "Not (" & Operand.ToString() & ")", Operand.ToString())
        End Function
    End Class
End Namespace

Namespace DevExpress.Data.Filtering.Helpers
    Friend Module FilteringHelpersNamespace
    End Module
End Namespace
