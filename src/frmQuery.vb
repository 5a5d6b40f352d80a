''' <summary>
''' Holds the date range and user name that frmOperateRecord reads straight from its text boxes.
''' Both dates default to today, and OK closes the dialog only after CheckData passes.
''' </summary>
Friend Class frmQuery
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If txtDate1.Text = "" Then
            txtDate1.Text = Now.Date
            txtDate2.Text = Now.Date
        End If
    End Sub

    ''' <summary>
    ''' Checks only that both dates are non-empty; passing false for bShowMsg lets ShowData run the
    ''' test silently.
    ''' </summary>
    Public Function CheckData(ByVal bShowMsg As Boolean) As Boolean
        If txtDate1.Text = "" Or txtDate2.Text = "" Then
            If bShowMsg Then
                Common.Debug.myMsg("期间必填", "提示")
            End If
            Return False
        End If
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CheckData(True) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
