Imports System.Net
Imports System.Text

''' <summary>
''' Writes a DataTable to a file as an HTML table, which Word and Excel both open.
''' </summary>
Public Class ExcelConvertor
    Public ShowExcelTableBorder As Boolean = False

    ''' <summary>
    ''' Overwrites sPath with a header row of the column names and one row per DataRow. When
    ''' bShowSignificators is True the Ra and Ke significator lines follow the table.
    ''' </summary>
    Public Sub Convert(dt As DataTable, sPath As String, sRaSignificator As String, sKeSignificator As String, bShowSignificators As Boolean)
        Dim sb As New StringBuilder
        sb.AppendLine("<html><body>")
        sb.AppendLine(If(ShowExcelTableBorder, "<table border=""1"">", "<table>"))
        sb.Append("<tr>")
        For Each col As DataColumn In dt.Columns
            sb.Append("<th>" & WebUtility.HtmlEncode(col.ColumnName) & "</th>")
        Next
        sb.AppendLine("</tr>")
        For Each dr As DataRow In dt.Rows
            sb.Append("<tr>")
            For Each oValue In dr.ItemArray
                sb.Append("<td>" & WebUtility.HtmlEncode(oValue.ToString) & "</td>")
            Next
            sb.AppendLine("</tr>")
        Next
        sb.AppendLine("</table>")
        If bShowSignificators Then
            sb.AppendLine("<p>Ra: " & WebUtility.HtmlEncode(sRaSignificator) & "</p>")
            sb.AppendLine("<p>Ke: " & WebUtility.HtmlEncode(sKeSignificator) & "</p>")
        End If
        sb.AppendLine("</body></html>")
        System.IO.File.WriteAllText(sPath, sb.ToString)
    End Sub
End Class
