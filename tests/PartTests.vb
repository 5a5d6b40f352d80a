''' <summary>The data layer and the controls that the jobs rest on.</summary>
Public Class PartTests
    Inherits DisplayTest

    <Fact>
    Sub Query_takes_both_days_whole_and_one_user_when_named()
        ' Each bound has one entry just inside and one just outside, and b's entry falls inside
        ' the days but belongs to another user.
        Reset("a|2026-01-01 00:00:00", "a|2026-01-03 23:59:59", "a|2026-01-04 00:00:00", "a|2025-12-31 23:59:59", "b|2026-01-02 12:00:00")
        Dim rec = Record.Create(ConnectionString)
        ' Sorted here because the query sets no order.
        Assert.Equal({"2026-01-01 00:00:00", "2026-01-03 23:59:59"}, rec.Query("a", #1/1/2026#, #1/3/2026#).Select(Function(m) m.A04_cTime).OrderBy(Function(t) t))
        Assert.Equal({"a", "a", "b"}, rec.Query(#1/1/2026#, #1/3/2026#).Select(Function(m) m.A03_cUserName).OrderBy(Function(u) u))
    End Sub

    <Fact>
    Sub Delete_removes_on_or_before_the_day_and_reports_failure()
        ' Only the text's first ten characters are compared, so 23:59:59 on the 2nd goes and
        ' midnight on the 3rd stays.
        Reset("a|2026-01-02 23:59:59", "a|2026-01-03 00:00:00")
        Assert.Equal(Common.ExecResult.Success, Record.Create(ConnectionString).Delete(#1/2/2026#))
        Assert.Equal("2026-01-03 00:00:00", Record.Create(ConnectionString).Query(#1/1/2026#, #1/9/2026#).Single.A04_cTime)

        ' Armed first, because Delete shows a modal message and blocks until the timer closes it.
        Dim message = NextMessage()
        ' A database name that does not exist makes the connection fail to open, so the error is
        ' shown and Fail is returned.
        Assert.Equal(Common.ExecResult.Fail, Record.Create(ConnectionString.Replace("operaterecord_test", "no_such_db")).Delete(#1/2/2026#))
        Assert.Contains("no_such_db", message())
    End Sub

    <Fact>
    Sub ToTable_gives_a_column_per_property_and_a_row_per_item()
        ' The ids run in descending order, so the order of the rows shows that list order is kept.
        Dim mdls As New InfoCollection From {New Info With {.A01_Id = 2, .A03_cUserName = "b"}, New Info With {.A01_Id = 1, .A03_cUserName = "a"}}
        Dim nt = Common.ConvertData.toTable(mdls, GetType(Info))
        Assert.Equal({"A01_Id", "A02_cComputer", "A03_cUserName", "A04_cTime", "A05_cOperate"}, nt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal(GetType(Integer), nt.Columns(0).DataType)
        ' Index 2 is A03_cUserName, the third property.
        Assert.Equal({"b", "a"}, nt.Rows.Cast(Of DataRow).Select(Function(r) r(2)))
    End Sub

    <Theory>
    <InlineData(Control.TextBoxType.DateTime, "2026-12/15 10:00", "a中.")>
    <InlineData(Control.TextBoxType.StringEnglishandnumber, "azAZ09", "-: 中_")>
    Sub TextBoxType_lets_its_characters_through(ByVal type As Control.TextBoxType, ByVal taken As String, ByVal refused As String)
        Dim box As New Control.MyTextBox With {.TextBoxType = type}
        ' Calls TextBox.OnKeyPress by reflection to raise KeyPress on the inner box, as typing
        ' would.
        Dim keyPress = GetType(TextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Backspace is appended to every accepted set, since control keys always pass.
        For Each c In taken & vbBack
            Dim e As New KeyPressEventArgs(c)
            keyPress.Invoke(box.txt, {e})
            Assert.False(e.Handled, c)
        Next
        For Each c In refused
            Dim e As New KeyPressEventArgs(c)
            keyPress.Invoke(box.txt, {e})
            Assert.True(e.Handled, c)
        Next
    End Sub
End Class
