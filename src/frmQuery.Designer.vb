<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuery
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下過程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtDate2 = New Control.MyTextBox
        Me.txtDate1 = New Control.MyTextBox
        Me.txtUserName = New Control.MyTextBox
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(205, 76)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "取消(&C)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(101, 76)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "确定(&O)"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtDate2
        '
        Me.txtDate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDate2.Caption = "-"
        Me.txtDate2.CaptionColor = System.Drawing.Color.Blue
        Me.txtDate2.Location = New System.Drawing.Point(205, 39)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDate2.SelectionStart = 0
        Me.txtDate2.Size = New System.Drawing.Size(148, 21)
        Me.txtDate2.TabIndex = 2
        Me.txtDate2.TextBoxType = Control.TextBoxType.DateTime
        Me.txtDate2.Value = Nothing
        '
        'txtDate1
        '
        Me.txtDate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDate1.Caption = "期    间"
        Me.txtDate1.CaptionColor = System.Drawing.Color.Blue
        Me.txtDate1.Location = New System.Drawing.Point(14, 39)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDate1.SelectionStart = 0
        Me.txtDate1.Size = New System.Drawing.Size(188, 21)
        Me.txtDate1.TabIndex = 1
        Me.txtDate1.TextBoxType = Control.TextBoxType.DateTime
        Me.txtDate1.Value = Nothing
        '
        'txtUserName
        '
        Me.txtUserName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtUserName.Caption = "用    户"
        Me.txtUserName.CaptionColor = System.Drawing.SystemColors.ControlText
        Me.txtUserName.Location = New System.Drawing.Point(14, 12)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUserName.SelectionStart = 0
        Me.txtUserName.Size = New System.Drawing.Size(188, 21)
        Me.txtUserName.TabIndex = 0
        Me.txtUserName.TextBoxType = Control.TextBoxType.StringEnglishandnumber
        Me.txtUserName.Value = Nothing
        '
        'frmQuery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 114)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtDate2)
        Me.Controls.Add(Me.txtDate1)
        Me.Controls.Add(Me.txtUserName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuery"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "条件"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtDate2 As Control.MyTextBox
    Friend WithEvents txtDate1 As Control.MyTextBox
    Friend WithEvents txtUserName As Control.MyTextBox
End Class
