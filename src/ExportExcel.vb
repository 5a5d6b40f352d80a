Namespace ExportExcel
    Public Class DataToExcel
        ''' <summary>
        ''' Asks where to save, then writes one worksheet: a header row of the column names and one
        ''' row per table row. Cancel writes nothing.
        ''' </summary>
        Public Shared Sub toExcel(ByVal table As DataTable)
            Using dlg As New SaveFileDialog With {.Filter = "Excel|*.xlsx", .DefaultExt = "xlsx"}
                If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
                Using wb As New ClosedXML.Excel.XLWorkbook
                    wb.Worksheets.Add(table, "Sheet1")
                    wb.SaveAs(dlg.FileName)
                End Using
            End Using
        End Sub
    End Class
End Namespace
