''' <summary>
''' Writes a table of headers and rows to an HTML file. Field and header text is written as
''' given, so callers may pass markup such as &amp;nbsp; and &lt;BR/&gt;.
''' </summary>
Public Class HTMLPublisher

    Public Class DataRow
        Public ReadOnly Property Fields As New List(Of String)
    End Class

    Private Headers As New List(Of String)
    Private Rows As New List(Of DataRow)

    ''' <summary>Written above the table when not empty.</summary>
    Public Property HeaderText As String = ""
    ''' <summary>Written below the table when not empty.</summary>
    Public Property FooterText As String = ""
    ''' <summary>Adds a first column numbering the rows from 1.</summary>
    Public Property LineNumbering As Boolean

    Public Sub AddHeader(ByVal text As String)
        Headers.Add(text)
    End Sub

    Public Sub AddRow(ByVal row As DataRow)
        Rows.Add(row)
    End Sub

    Public Sub PublishFile(ByVal path As String)
        Dim html As New System.Text.StringBuilder
        html.AppendLine("<html>")
        html.AppendLine("<body><font face=""Verdana,Arial"">")
        If HeaderText <> "" Then html.AppendLine("<p><b>" & HeaderText & "</b></p>")
        html.AppendLine("<table border=""1"" cellspacing=""0"" cellpadding=""2"">")
        html.Append("<tr bgcolor=""#D6D6D6"">")
        If LineNumbering Then html.Append("<th>#</th>")
        For Each h As String In Headers
            html.Append("<th>" & h & "</th>")
        Next
        html.AppendLine("</tr>")
        For r As Integer = 0 To Rows.Count - 1
            html.Append("<tr>")
            If LineNumbering Then html.Append("<td>" & (r + 1) & "</td>")
            For Each f As String In Rows(r).Fields
                html.Append("<td>" & f & "</td>")
            Next
            html.AppendLine("</tr>")
        Next
        html.AppendLine("</table>")
        If FooterText <> "" Then html.AppendLine("<p>" & FooterText & "</p>")
        html.AppendLine("</font></body>")
        html.AppendLine("</html>")
        IO.File.WriteAllText(path, html.ToString)
    End Sub

End Class
