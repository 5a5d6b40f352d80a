''' <summary>The jobs of the 操作记录 window, each through its toolbar as a user runs it.</summary>
Public Class FormTests
    Inherits DisplayTest

    <Fact>
    Sub Start_lists_todays_entries_of_every_user_sorted_by_time()
        ' The entries are inserted out of time order, with yesterday's last second and tomorrow's
        ' first around today. The two rows expected therefore prove both the day bounds and the
        ' sort.
        Reset("b|" & Day(0) & " 10:00:00", "a|" & Day(0) & " 09:00:00", "a|" & Day(-1) & " 23:59:59", "c|" & Day(1) & " 00:00:00")
        Using f = Open()
            ' Grid columns start with the time, unlike the entry's own field order.
            Assert.Equal({"时间", "用户名", "计算机名", "操作"}, f.dg1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
            Assert.Equal({Day(0) & " 09:00:00|a|PC1|登录", Day(0) & " 10:00:00|b|PC1|登录"}, Grid(f))
            ' The toolbar's buttons start hidden, so each one being visible shows the window
            ' turned all of them on.
            Assert.True(f.TS.Items.Cast(Of ToolStripItem).All(Function(b) b.Visible))
        End Using
    End Sub

    <Fact>
    Sub Filter_keeps_its_conditions_and_reloads_only_on_OK()
        Reset("a|" & Day(0) & " 09:00:00", "b|" & Day(-1) & " 10:00:00")
        Using f = Open()
            ' Registered before the click because the dialog is modal and Click returns only after
            ' it closes. The timer answers it from inside the modal loop.
            WhenOpen("条件", Sub(q As frmQuery)
                               q.txtUserName.Text = "b"
                               ' User b from yesterday on, so a's entry today is dropped by name.
                               q.txtDate1.Text = Day(-1)
                               q.btnOK.PerformClick()
                           End Sub)
            Click(f.TS.T13_Filter)
            Assert.Equal({Day(-1) & " 10:00:00|b|PC1|登录"}, Grid(f))

            ' Added after the reload. A single row after Cancel shows that Cancel did not query
            ' again, while the fields still hold the last conditions.
            Add("b|" & Day(0) & " 11:00:00")
            Dim kept As String = Nothing
            WhenOpen("条件", Sub(q As frmQuery)
                               kept = q.txtUserName.Text & " " & q.txtDate1.Text
                               q.btnCancel.PerformClick()
                           End Sub)
            Click(f.TS.T13_Filter)
            Assert.Equal("b " & Day(-1), kept)
            Assert.Equal(1, Grid(f).Length)

            Dim message As Func(Of String) = Nothing
            WhenOpen("条件", Sub(q As frmQuery)
                               ' Armed inside the dialog, before the OK with no end date, so it
                               ' catches the box that this click raises while the dialog stays
                               ' open.
                               message = NextMessage()
                               q.txtDate2.Text = ""
                               q.btnOK.PerformClick()
                               q.txtDate2.Text = Day(0)
                               q.txtUserName.Text = ""
                               ' With the name cleared and the days running yesterday to today,
                               ' a's entry and both of b's give three rows.
                               q.btnOK.PerformClick()
                           End Sub)
            Click(f.TS.T13_Filter)
            Assert.Equal("期间必填", message())
            Assert.Equal(3, Grid(f).Length)
        End Using
    End Sub

    <Fact>
    Sub Refresh_shows_an_entry_added_after_opening()
        Reset()
        Using f = Open()
            Add("a|" & Day(0) & " 09:00:00")
            Click(f.TS.T20_Refresh)
            Assert.Equal({Day(0) & " 09:00:00|a|PC1|登录"}, Grid(f))
        End Using
    End Sub

    <Fact>
    Sub Delete_removes_entries_on_or_before_the_date_typed()
        Reset("a|" & Day(0) & " 23:59:59", "a|" & Day(1) & " 00:00:00")
        Using f = Open()
            ' An empty answer deletes nothing without a message, a malformed one warns, and only
            ' today's date deletes the shown row.
            For Each answer In {"", "abc", Day(0)}
                Dim message = NextMessage()
                WhenOpen("删除操作记录", Sub(box)
                                       box.Controls.OfType(Of TextBox).Single.Text = answer
                                       CType(box.AcceptButton, Button).PerformClick()
                                   End Sub)
                Click(f.TS.T05_Delete)
                Assert.Equal(If(answer = "abc", "输入日期格式不正确", Nothing), message())
                Assert.Equal(If(answer = Day(0), 0, 1), Grid(f).Length)
            Next
            ' Of the two entries, only tomorrow's survived the delete up to today.
            Assert.Equal(Day(1) & " 00:00:00", Record.Create(Nothing).Query(Now.AddDays(-9), Now.AddDays(9)).Single.A04_cTime)
        End Using
    End Sub

    <Fact>
    Sub Exit_closes_the_window()
        Reset()
        ' Not in Using, since Exit must dispose the form itself.
        Dim f = Open()
        Click(f.TS.T21_Exit)
        Assert.True(f.IsDisposed)
    End Sub
End Class
