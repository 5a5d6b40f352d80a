Namespace Print
    ''' <summary>
    ''' A print preview of a table: the title, the sub-title when one is given, a header line of the
    ''' column names, then one line per row in the table's order, on as many pages as the rows need.
    ''' </summary>
    Public Class Preview
        Inherits Printing.PrintDocument

        Private ReadOnly title, subTitle As String
        Private ReadOnly table As DataTable
        ''' <summary>The next row to print.</summary>
        Friend Row As Integer
        Private ReadOnly font As New Font(SystemFonts.DefaultFont.FontFamily, 10)

        Private Sub New(ByVal title As String, ByVal subTitle As String, ByVal table As DataTable)
            Me.title = title
            Me.subTitle = subTitle
            Me.table = table
        End Sub

        Public Shared Sub Begin(ByVal title As String, ByVal subTitle As String, ByVal table As DataTable)
            Using doc As New Preview(title, subTitle, table), dlg As New PrintPreviewDialog With {.Document = doc}
                dlg.ShowDialog()
            End Using
        End Sub

        Protected Overrides Sub OnBeginPrint(ByVal e As Printing.PrintEventArgs)
            Row = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As Printing.PrintPageEventArgs)
            Dim bounds As Rectangle = e.MarginBounds
            Dim lineHeight As Single = font.GetHeight(e.Graphics)
            Dim y As Single = bounds.Top
            Dim format As New StringFormat
            format.SetTabStops(0, Enumerable.Repeat(CSng(bounds.Width / table.Columns.Count), table.Columns.Count).ToArray)
            Dim lines As New List(Of String) From {title}
            If subTitle IsNot Nothing Then lines.Add(subTitle)
            lines.Add(String.Join(vbTab, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
            For Each line In lines
                e.Graphics.DrawString(line, font, Brushes.Black, bounds.Left, y, format)
                y += lineHeight
            Next
            While Row < table.Rows.Count AndAlso y + lineHeight <= bounds.Bottom
                e.Graphics.DrawString(String.Join(vbTab, table.Rows(Row).ItemArray), font, Brushes.Black, bounds.Left, y, format)
                y += lineHeight
                Row += 1
            End While
            e.HasMorePages = Row < table.Rows.Count
            MyBase.OnPrintPage(e)
        End Sub
    End Class
End Namespace
