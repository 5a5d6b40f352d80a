Namespace Control
    ''' <summary>
    ''' Adds nothing to DataGridView, so it lays out and behaves exactly as its base.
    ''' </summary>
    Public Class MyDataGridView
        Inherits DataGridView
    End Class

    ''' <summary>
    ''' The toolbar of a form: every button a form may use, each named after its field and hidden
    ''' until the form shows it.
    ''' </summary>
    Public Class MyToolStrip
        Inherits ToolStrip

        ''' <summary>
        ''' Its single member is the enum's zero value, which State starts with.
        ''' </summary>
        Public Enum ToolStripState
            查看
        End Enum

        Public Property Checked As Boolean
        Public Property Closed As Boolean
        Public Property State As ToolStripState

        ''' <summary>
        ''' Each button carries its field's name as its Name and starts hidden, so a form must set
        ''' Visible on every button it wants shown.
        ''' </summary>
        Public ReadOnly T01_PrintPreview As ToolStripButton = NewButton("T01_PrintPreview", "预览")
        Public ReadOnly T02_Export As ToolStripButton = NewButton("T02_Export", "导出")
        Public ReadOnly T05_Delete As ToolStripButton = NewButton("T05_Delete", "删除")
        Public ReadOnly T13_Filter As ToolStripButton = NewButton("T13_Filter", "条件")
        Public ReadOnly T20_Refresh As ToolStripButton = NewButton("T20_Refresh", "刷新")
        Public ReadOnly T21_Exit As ToolStripButton = NewButton("T21_Exit", "退出")

        Public Sub New()
            MyBase.New()
            ' Field initializers have already run when this line is reached, so all six buttons
            ' exist. The array order is their left-to-right order on the strip.
            Items.AddRange({T01_PrintPreview, T02_Export, T05_Delete, T13_Filter, T20_Refresh, T21_Exit})
        End Sub

        ''' <summary>
        ''' Shared, so the field initializers can call it.
        ''' </summary>
        Private Shared Function NewButton(ByVal name As String, ByVal text As String) As ToolStripButton
            Return New ToolStripButton(text) With {.Name = name, .Visible = False}
        End Function
    End Class

    Public Enum TextBoxType
        DateTime
        StringEnglishandnumber
    End Enum

    ''' <summary>
    ''' A text box with a caption at its left. Typing is limited by TextBoxType; editing keys
    ''' such as Backspace always pass.
    ''' </summary>
    Public Class MyTextBox
        Inherits UserControl

        Private ReadOnly lblCaption As New Label With {.AutoSize = True, .Dock = DockStyle.Left, .TextAlign = ContentAlignment.MiddleLeft}
        Friend WithEvents txt As New TextBox With {.Dock = DockStyle.Fill}

        Public Property TextBoxType As TextBoxType
        Public Property Value As Object

        Public Sub New()
            ' The text box is added before the label. Docking lays out the last-added control
            ' first, so the label takes the left edge and the box fills what remains.
            Controls.Add(txt)
            Controls.Add(lblCaption)
        End Sub

        Public Property Caption As String
            Get
                Return lblCaption.Text
            End Get
            Set(ByVal value As String)
                lblCaption.Text = value
            End Set
        End Property

        Public Property CaptionColor As Color
            Get
                Return lblCaption.ForeColor
            End Get
            Set(ByVal value As Color)
                lblCaption.ForeColor = value
            End Set
        End Property

        ''' <summary>
        ''' Shadows UserControl.BorderStyle, so the border is drawn on the inner text box rather
        ''' than around the caption and box together.
        ''' </summary>
        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return txt.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                txt.BorderStyle = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return txt.PasswordChar
            End Get
            Set(ByVal value As Char)
                txt.PasswordChar = value
            End Set
        End Property

        Public Property SelectionStart As Integer
            Get
                Return txt.SelectionStart
            End Get
            Set(ByVal value As Integer)
                txt.SelectionStart = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the inner box's text, not the UserControl's own.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return txt.Text
            End Get
            Set(ByVal value As String)
                txt.Text = value
            End Set
        End Property

        Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt.KeyPress
            ' Control characters such as Backspace leave Handled False, so they pass under every
            ' TextBoxType.
            If Char.IsControl(e.KeyChar) Then Exit Sub
            Select Case TextBoxType
                Case TextBoxType.DateTime
                    ' Setting Handled drops the key. Only digits, '-', '/', ':' and space pass, so
                    ' "2026-12/15 10:00" can be typed but 'a' cannot. The order of the parts is
                    ' not checked.
                    e.Handled = Not e.KeyChar Like "[-0-9/: ]"
                Case TextBoxType.StringEnglishandnumber
                    ' Only ASCII letters and digits pass; '-', '_', space and other scripts are
                    ' dropped.
                    e.Handled = Not e.KeyChar Like "[A-Za-z0-9]"
            End Select
        End Sub
    End Class
End Namespace
