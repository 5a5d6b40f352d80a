''' <summary>The 预览 and 导出 buttons of the 操作记录 window.</summary>
Public Class OutputTests
    Inherits DisplayTest

    <Fact>
    Sub Preview_runs_the_listed_rows_over_several_pages_in_order()
        ' Creates 150 entries one second apart from midnight, named u0 to u149, so time order
        ' equals insertion order and the rows need more than one page.
        Reset(Enumerable.Range(0, 150).Select(Function(i) $"u{i}|{Day(0)} {TimeSpan.FromSeconds(i):hh\:mm\:ss}").ToArray)
        Using f = Open()
            Dim printed As New List(Of Integer)
            Dim pages As Integer
            WhenOpen("PrintPreviewDialog", Sub(dlg As PrintPreviewDialog)
                                          Dim doc = CType(dlg.Document, Print.Preview)
                                          ' Preview.OnPrintPage advances Row before raising
                                          ' PrintPage, so each value recorded is the number of
                                          ' rows printed so far.
                                          AddHandler doc.PrintPage, Sub() printed.Add(doc.Row)
                                          ' Renders the pages to images instead of a printer, so
                                          ' they can be counted.
                                          Dim controller As New Printing.PreviewPrintController
                                          doc.PrintController = controller
                                          doc.Print()
                                          pages = controller.GetPreviewPageInfo.Length
                                          dlg.Close()
                                      End Sub)
            Click(f.TS.T01_PrintPreview)
            Assert.True(pages > 1)
            Assert.Equal(pages, printed.Count)
            ' Print restarts at row 0 through OnBeginPrint, and the counts must only grow, ending
            ' at all 150.
            Assert.Equal(printed.OrderBy(Function(r) r), printed)
            Assert.Equal(150, printed.Last)
        End Using
    End Sub

    <Fact>
    Sub Export_writes_the_header_and_rows_to_the_file_chosen()
        Reset("b|" & Day(0) & " 10:00:00", "a|" & Day(0) & " 09:00:00")
        ' A fresh file name, so the workbook read back can only be this export.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString & ".xlsx")
        Using f = Open()
            WhenOpen("Save As", Sub(box)
                                    ' The Save As form keeps its FileDialog in the private field
                                    ' owner. The name box and save button are private fields of
                                    ' FileDialog, reached by reflection.
                                    Dim dlg = box.GetType.GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                    Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg)
                                    field("fileNameComboBox").Text = path
                                    field("openSaveButton").PerformClick()
                                End Sub)
            Click(f.TS.T02_Export)
        End Using
        Using wb As New ClosedXML.Excel.XLWorkbook(path)
            Dim rows = wb.Worksheet(1).RangeUsed.Rows.Select(Function(r) String.Join("|", r.Cells.Select(Function(c) c.GetString))).ToArray
            ' Id 2 comes first because rows follow time order, not id. The columns carry captions,
            ' in an order unlike the grid's.
            Assert.Equal({"编号|计算机名|用户名|时间|操作", $"2|PC1|a|{Day(0)} 09:00:00|登录", $"1|PC1|b|{Day(0)} 10:00:00|登录"}, rows)
        End Using
    End Sub
End Class
