''' <summary>
''' Shows operation records in a read-only grid, filtered by a date range and an optional user name
''' taken from a frmQuery dialog that the form keeps. On load it sets up the toolbar and grid
''' columns, then ShowData queries through Record.Create(Nothing), builds a captioned table with
''' getTable, sorts it by time and binds its view. The toolbar prints or exports a copy of that
''' view, calls Delete with an entered date, reopens the filter or refreshes; each of the last three
''' calls ShowData again.
''' </summary>
Friend Class frmOperateRecord
    ''' <summary>
    ''' One query dialog lives as long as this form, so its boxes keep the last criteria. ShowData
    ''' reads them even before the dialog is ever shown, relying on the dates its constructor fills
    ''' in.
    ''' </summary>
    Private frmQuery As New frmQuery
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub IniToolStrip()
        With TS
            .T01_PrintPreview.Visible = True
            .T02_Export.Visible = True
            .T05_Delete.Visible = True
            .T13_Filter.Visible = True
            .T20_Refresh.Visible = True
            .T21_Exit.Visible = True
        End With
    End Sub
    Private Sub IniDataGridView()
        ' Only the designer columns appear. Each one binds by DataPropertyName to a PM caption,
        ' which is the name getTable gives the matching column.
        dg1.AutoGenerateColumns = False
        dg1.ReadOnly = True
        dg1.AllowUserToAddRows = False
        With Info.PM
            colTime.DataPropertyName = .A04_cTime
            colUserName.DataPropertyName = .A03_cUserName
            colComputer.DataPropertyName = .A02_cComputer
            colOperate.DataPropertyName = .A05_cOperate
        End With
    End Sub
    Private Sub ShowData()
        ' A silent check that both date boxes are non-empty. On failure the grid keeps its
        ' previous data.
        If Not frmQuery.CheckData(False) Then
            Common.Debug.myMsg("查询条件不正确,请重新查询", "提示")
            Exit Sub
        End If

        Dim mdls As InfoCollection
        ' When the user name is empty, the date-only overload is used; otherwise the overload that
        ' takes the name is called.
        If frmQuery.txtUserName.Text = "" Then
            mdls = Record.Create(Nothing).Query(CDate(frmQuery.txtDate1.Text), CDate(frmQuery.txtDate2.Text))
        Else
            mdls = Record.Create(Nothing).Query(frmQuery.txtUserName.Text, CDate(frmQuery.txtDate1.Text), CDate(frmQuery.txtDate2.Text))
        End If
        Dim data As DataTable = getTable(mdls)
        data.DefaultView.Sort = Info.PM.A04_cTime
        ' Binding the DefaultView is what lets print and export cast DataSource back to DataView.
        dg1.DataSource = data.DefaultView
    End Sub

    Private Sub frmOperateRecord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniToolStrip()
        IniDataGridView()

        ShowData()
    End Sub

    Private Function getTable(ByVal mdls As InfoCollection) As DataTable
        Dim nt As DataTable = Common.ConvertData.toTable(mdls, GetType(Info))
        With nt
            .Columns(Info.PN.A01_Id).ColumnName = Info.PM.A01_Id
            .Columns(Info.PN.A02_cComputer).ColumnName = Info.PM.A02_cComputer
            .Columns(Info.PN.A03_cUserName).ColumnName = Info.PM.A03_cUserName
            .Columns(Info.PN.A04_cTime).ColumnName = Info.PM.A04_cTime
            .Columns(Info.PN.A05_cOperate).ColumnName = Info.PM.A05_cOperate
        End With
        Return nt
    End Function

    Private Sub TS_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TS.ItemClicked
        Select Case e.ClickedItem.Name
            Case TS.T01_PrintPreview.Name
                If dg1.RowCount = 0 Then
                    Common.Debug.myMsg("没有数据", "提示")
                    Exit Sub
                End If

                Try
                    Dim Title As String = Me.GetType.ToString
                    ' ToTable copies the rows into a new table in the view's current sort order.
                    Dim mytable As DataTable = DirectCast(dg1.DataSource, DataView).ToTable
                    Print.Preview.Begin(Title, Nothing, mytable)
                Catch ex As Exception
                    Common.Debug.myMsg(ex.Message, "提示")
                End Try
            Case TS.T02_Export.Name
                If dg1.RowCount = 0 Then
                    Common.Debug.myMsg("没有数据", "提示")
                    Exit Sub
                End If

                Try
                    Dim mytable As DataTable = DirectCast(dg1.DataSource, DataView).ToTable
                    ExportExcel.DataToExcel.toExcel(mytable)
                Catch ex As Exception
                    Common.Debug.myMsg(ex.Message, "提示")
                End Try
            Case TS.T05_Delete.Name
                ' The default entry is today's date. Cancel or an empty entry returns an empty
                ' string, which aborts.
                Dim strDate As String = InputBox("请输入操作记录的截止日期:", "删除操作记录", Now.Date)
                If strDate = "" Then Exit Sub

                If Not IsDate(strDate) Then
                    Common.Debug.myMsg("输入日期格式不正确", "提示")
                    Exit Sub
                End If

                ' Only a Success result reloads the grid; otherwise the old rows stay shown.
                If Record.Create(Nothing).Delete(CDate(strDate)) = Common.ExecResult.Success Then
                    ShowData()
                End If
            Case TS.T13_Filter.Name
                If frmQuery.ShowDialog = DialogResult.OK Then
                    ShowData()
                End If
            Case TS.T20_Refresh.Name
                ShowData()
            Case TS.T21_Exit.Name
                Me.Close()
        End Select
    End Sub
End Class
