<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts GDI+, then WinForms, as Program.Main does, before a test shows a form.</summary>
Public MustInherit Class DisplayTest
    Shared Sub New()
        Program.StartGdiPlus()
        Application.DoEvents()
    End Sub
End Class

''' <summary>
''' The tests' own database, operaterecord_test, which the tests' App.config names for
''' Record.Create(Nothing).
''' </summary>
Friend Module TestDb
    ReadOnly Property ConnectionString As String =
        Configuration.ConfigurationManager.ConnectionStrings("OperateRecord").ConnectionString

    ''' <summary>Empties the log, then adds one entry for each "user|yyyy-MM-dd HH:mm:ss" given.</summary>
    Sub Reset(ParamArray entries As String())
        Using conn As New Npgsql.NpgsqlConnection(ConnectionString)
            conn.Open()
            Call New Npgsql.NpgsqlCommand("TRUNCATE OperateRecord RESTART IDENTITY", conn).ExecuteNonQuery()
        End Using
        Add(entries)
    End Sub

    Sub Add(ParamArray entries As String())
        Using conn As New Npgsql.NpgsqlConnection(ConnectionString)
            conn.Open()
            For Each entry In entries
                Dim fields = entry.Split("|"c)
                Dim cmd As New Npgsql.NpgsqlCommand("INSERT INTO OperateRecord (A02_cComputer, A03_cUserName, A04_cTime, A05_cOperate) VALUES ('PC1', @user, @time, '登录')", conn)
                cmd.Parameters.AddWithValue("user", fields(0))
                cmd.Parameters.AddWithValue("time", fields(1))
                cmd.ExecuteNonQuery()
            Next
        End Using
    End Sub

    Function Day(ByVal offset As Integer) As String
        Return Now.Date.AddDays(offset).ToString("yyyy-MM-dd")
    End Function
End Module

''' <summary>Drives the forms from WinForms timers, since a modal dialog blocks the test.</summary>
Friend Module Ui
    ''' <summary>Once a form titled title, or of that type name, is open, hands it to answer. Stopping the timer returned gives up.</summary>
    Function WhenOpen(ByVal title As String, ByVal answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) (x.Text = title OrElse x.GetType.Name = title) AndAlso x.Visible)
                               If f Is Nothing Then Exit Sub
                               t.Stop()
                               answer(f)
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Reads the next message box titled 提示 and closes it. The function returned gives its text, or
    ''' Nothing when none has opened, and stops waiting.
    ''' </summary>
    Function NextMessage() As Func(Of String)
        Dim text As String = Nothing
        Dim t = WhenOpen("提示", Sub(box)
                           text = box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                           box.Close()
                       End Sub)
        Return Function()
                   t.Stop()
                   Return text
               End Function
    End Function

    ''' <summary>Under Mono PerformClick does not raise the ToolStrip's ItemClicked; this does.</summary>
    Sub Click(ByVal item As ToolStripItem)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ''' <summary>The grid's shown rows, each as its cells' texts joined by "|".</summary>
    Function Grid(ByVal f As frmOperateRecord) As String()
        Return f.dg1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray
    End Function

    Function Open() As frmOperateRecord
        Dim f As New frmOperateRecord
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
