Imports System.Drawing.Printing

''' <summary>
''' Prints a DataGridView page by page inside the document's margins: the title and the column
''' headers on every page, then as many rows as fit, and the page number below when paging is on.
''' A grid wider than the page is scaled down to its width. DrawDataGridView draws one page and
''' returns True while rows remain; after the last page it starts again from the first row. It is
''' Public because the report calls it late-bound.
''' </summary>
Friend Class DataGridViewPrint
    Private Const MaxColumnWidth As Single = 250
    Private Grid As DataGridView
    Private Document As PrintDocument
    Private CenterOnPage, WithTitle, WithPaging As Boolean
    Private TitleText As String
    Private TitleFont As Font
    Private TitleColor As Color
    Private CurrentRow As Integer
    Private PageNumber As Integer
    Private ColumnWidths As List(Of Single)
    Private RowHeights As List(Of Single)
    Private HeaderHeight As Single

    Friend Sub New(ByVal grid As DataGridView, ByVal document As PrintDocument, ByVal centerOnPage As Boolean, ByVal withTitle As Boolean, _
                   ByVal titleText As String, ByVal titleFont As Font, ByVal titleColor As Color, ByVal withPaging As Boolean)
        Me.Grid = grid
        Me.Document = document
        Me.CenterOnPage = centerOnPage
        Me.WithTitle = withTitle
        Me.TitleText = titleText
        Me.TitleFont = titleFont
        Me.TitleColor = titleColor
        Me.WithPaging = withPaging
    End Sub

    Private Function CellText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) OrElse TypeOf value Is Image Then Return ""
        Return value.ToString
    End Function

    ''' <summary>
    ''' Column widths fit the longest header or cell text up to MaxColumnWidth; longer text wraps
    ''' and makes its row taller.
    ''' </summary>
    Private Sub Measure(ByVal g As Graphics)
        Dim headFont As New Font(Grid.Font, FontStyle.Bold)
        ColumnWidths = New List(Of Single)
        RowHeights = New List(Of Single)
        HeaderHeight = 0
        For c As Integer = 0 To Grid.Columns.Count - 1
            Dim head As SizeF = g.MeasureString(Grid.Columns(c).HeaderText, headFont)
            Dim w As Single = head.Width
            For Each r As DataGridViewRow In Grid.Rows
                If r.IsNewRow Then Continue For
                If TypeOf r.Cells(c).Value Is Image Then
                    w = Math.Max(w, CType(r.Cells(c).Value, Image).Width)
                Else
                    w = Math.Max(w, g.MeasureString(CellText(r.Cells(c).Value), Grid.Font).Width)
                End If
            Next
            ColumnWidths.Add(Math.Min(w + 4, MaxColumnWidth))
            HeaderHeight = Math.Max(HeaderHeight, g.MeasureString(Grid.Columns(c).HeaderText, headFont, CInt(ColumnWidths(c))).Height + 4)
        Next
        For Each r As DataGridViewRow In Grid.Rows
            Dim h As Single = Grid.Font.GetHeight(g) + 4
            If Not r.IsNewRow Then
                For c As Integer = 0 To Grid.Columns.Count - 1
                    If TypeOf r.Cells(c).Value Is Image Then
                        h = Math.Max(h, CType(r.Cells(c).Value, Image).Height)
                    Else
                        h = Math.Max(h, g.MeasureString(CellText(r.Cells(c).Value), Grid.Font, CInt(ColumnWidths(c))).Height + 4)
                    End If
                Next
            End If
            RowHeights.Add(h)
        Next
    End Sub

    Public Function DrawDataGridView(ByVal g As Graphics) As Boolean
        ' Mono's printer graphics place text at one point a unit whatever the page unit, so a printed
        ' page is drawn in points (a hundredth of an inch is 0.72 point); a preview keeps the page's units.
        Dim k As Single = 1
        If Not Document.PrintController.IsPreview Then g.PageUnit = GraphicsUnit.Point : k = 0.72F
        If CurrentRow = 0 Then Measure(g)
        Dim page As PageSettings = Document.DefaultPageSettings
        Dim area As New RectangleF((page.Bounds.Left + page.Margins.Left) * k, (page.Bounds.Top + page.Margins.Top) * k, _
                                   (page.Bounds.Width - page.Margins.Left - page.Margins.Right) * k, _
                                   (page.Bounds.Height - page.Margins.Top - page.Margins.Bottom) * k)
        Dim total As Single = 0
        For Each w As Single In ColumnWidths
            total += w
        Next
        Dim scale As Single = If(total > area.Width, area.Width / total, 1)
        Dim left As Single = area.Left
        If CenterOnPage Then left += (area.Width - total * scale) / 2
        Dim height As Single = area.Height / scale
        Dim headFont As New Font(Grid.Font, FontStyle.Bold)
        Dim wrap As New StringFormat
        wrap.Trimming = StringTrimming.EllipsisCharacter

        g.TranslateTransform(left, area.Top)
        g.ScaleTransform(scale, scale)
        Dim y As Single = 0
        If WithTitle Then
            Dim titleSize As SizeF = g.MeasureString(TitleText, TitleFont)
            g.DrawString(TitleText, TitleFont, New SolidBrush(TitleColor), Math.Max(0, (total - titleSize.Width) / 2), y)
            y += titleSize.Height + 5
        End If
        Dim x As Single = 0
        For c As Integer = 0 To Grid.Columns.Count - 1
            Dim cell As New RectangleF(x, y, ColumnWidths(c), HeaderHeight)
            g.FillRectangle(Brushes.LightGray, cell)
            g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
            g.DrawString(Grid.Columns(c).HeaderText, headFont, Brushes.Black, New RectangleF(x + 2, y + 2, cell.Width - 4, cell.Height - 4), wrap)
            x += ColumnWidths(c)
        Next
        y += HeaderHeight
        Dim drawn As Integer = 0
        Do While CurrentRow < Grid.Rows.Count
            Dim r As DataGridViewRow = Grid.Rows(CurrentRow)
            If Not r.IsNewRow Then
                ' A row taller than a whole page is still drawn, cut at the page's end.
                If y + RowHeights(CurrentRow) > height And drawn > 0 Then Exit Do
                x = 0
                For c As Integer = 0 To Grid.Columns.Count - 1
                    Dim cell As New RectangleF(x, y, ColumnWidths(c), RowHeights(CurrentRow))
                    g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
                    If TypeOf r.Cells(c).Value Is Image Then
                        g.DrawImage(CType(r.Cells(c).Value, Image), x + 2, y + 2)
                    Else
                        g.DrawString(CellText(r.Cells(c).Value), Grid.Font, Brushes.Black, New RectangleF(x + 2, y + 2, cell.Width - 4, cell.Height - 4), wrap)
                    End If
                    x += ColumnWidths(c)
                Next
                y += RowHeights(CurrentRow)
                drawn += 1
            End If
            CurrentRow += 1
        Loop
        g.ResetTransform()
        PageNumber += 1
        If WithPaging Then
            Dim pageText As String = "Page " & PageNumber
            g.DrawString(pageText, Grid.Font, Brushes.Black, area.Left + (area.Width - g.MeasureString(pageText, Grid.Font).Width) / 2, area.Bottom + 5)
        End If
        If CurrentRow < Grid.Rows.Count Then Return True
        CurrentRow = 0
        PageNumber = 0
        Return False
    End Function
End Class
