' Turns the session's invoice header and line tables into one XML string for the service.
' XmlInvoice reads both tables through TableGet and wraps each header row as an Invoice element.
' That element gets a Products child holding the line rows, and the whole is placed in an Inv
' element keyed by the header's Fkey. RowXml writes every column as a child element in a fixed
' text form, so the output does not depend on the machine's culture settings.
Imports System.Xml.Linq
Imports Welvotro.Libs
Imports Welvotro.SVR

''' <summary>
''' Builds the invoice XML sent to the Hilo service from the tables that
''' EV_clsInvoiceList.InvPrepared fills for this session: z[OutputName]_EV_tmpInvoiceM (one header
''' row, Fkey its key) and z[OutputName]_EV_tmpInvoiceD (the lines). Each column is an element of
''' the same name.
''' </summary>
Public Class Hilo_Invoice
    Private Function TableGet(ByVal name As String) As DataTable
        With JS_SVR
            .SqlCmdType = CommandType.Text
            ' The table name carries JS_OutputName, so only the tables prepared for this output
            ' session are read, and every row is returned unfiltered.
            .SqlText = "SELECT * FROM [z" & JS_OutputName & "_" & name & "]"
            .SqlParaClear()
            Return .ReturnDataTable
        End With
    End Function

    Private Shared Function RowXml(ByVal name As String, ByVal vRow As DataRow) As XElement
        Dim x As New XElement(name)
        For Each c As DataColumn In vRow.Table.Columns
            Dim v = vRow(c)
            If IsDBNull(v) Then
                x.Add(New XElement(c.ColumnName, ""))
            ElseIf TypeOf v Is Date Then
                ' A date keeps only its day, in year-month-day form; any time part is dropped.
                x.Add(New XElement(c.ColumnName, CDate(v).ToString("yyyy-MM-dd")))
            ElseIf TypeOf v Is Boolean Then
                ' Booleans become "1" or "0". Nulls become empty elements, so every column appears
                ' in every element.
                x.Add(New XElement(c.ColumnName, If(CBool(v), "1", "0")))
            Else
                x.Add(New XElement(c.ColumnName, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
            End If
        Next
        Return x
    End Function

    Public Function XmlInvoice() As String
        Dim dtM = TableGet("EV_tmpInvoiceM")
        Dim dtD = TableGet("EV_tmpInvoiceD")
        Dim xInvs As New XElement("Invoices")
        If dtM IsNot Nothing Then
            For Each m As DataRow In dtM.Rows
                Dim xInv = RowXml("Invoice", m)
                Dim xProds As New XElement("Products")
                If dtD IsNot Nothing Then
                    ' Lines are not matched to a header: every row of the line table is added
                    ' under each Invoice.
                    For Each d As DataRow In dtD.Rows
                        xProds.Add(RowXml("Product", d))
                    Next
                End If
                xInv.Add(xProds)
                xInvs.Add(New XElement("Inv", New XElement("key", JS_IsNull(m("Fkey"), "")), xInv))
            Next
        End If
        ' DisableFormatting keeps indentation and line breaks out of the string.
        Return xInvs.ToString(SaveOptions.DisableFormatting)
    End Function
End Class
