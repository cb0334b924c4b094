Imports System.IO

''' <summary>
''' A table kept in an XML file with its schema (the program's list of connections).
''' </summary>
Public Class XmlData
    ''' <summary>The file's first table; an empty table where the file doesn't exist yet.</summary>
    Public Function Table1XmlSchema(ByVal fileName As String) As DataTable
        Dim ds As New DataSet
        If File.Exists(fileName) Then ds.ReadXml(fileName, XmlReadMode.ReadSchema)
        Return If(ds.Tables.Count > 0, ds.Tables(0), New DataTable)
    End Function

    ''' <summary>Writes the table, with its schema, as dataSetName/tableName rows.</summary>
    Public Sub Table2XmlSchema(ByVal table As DataTable, ByVal dataSetName As String, ByVal tableName As String, ByVal fileName As String)
        Dim copy = table.Copy()
        copy.TableName = tableName
        Dim ds As New DataSet(dataSetName)
        ds.Tables.Add(copy)
        ds.WriteXml(fileName, XmlWriteMode.WriteSchema)
    End Sub
End Class

''' <summary>A screen's state, as QC's screens set it: empty, viewing, adding, editing.</summary>
Public Enum StatusS As Byte
    Empt = 0
    Bine = 1
    Addn = 2
    Edit = 3
End Enum
