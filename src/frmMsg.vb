''' <summary>
''' The framework's message: modal, with a scroll bar for long text such as a log file.
''' </summary>
Public Class frmMsg
    Inherits System.Windows.Forms.Form
    Friend WithEvents txtMsg As New System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As New System.Windows.Forms.Button

    Public Sub New()
        txtMsg.Multiline = True
        txtMsg.ReadOnly = True
        txtMsg.ScrollBars = ScrollBars.Both
        txtMsg.Dock = DockStyle.Fill
        cmdOK.Size = New System.Drawing.Size(90, 32)
        cmdOK.Text = "確定"
        cmdOK.Dock = DockStyle.Bottom
        cmdOK.DialogResult = DialogResult.OK
        Me.Controls.Add(txtMsg)
        Me.Controls.Add(cmdOK)
        Me.AcceptButton = cmdOK
        Me.ClientSize = New System.Drawing.Size(480, 300)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    End Sub

    ''' <summary>
    ''' Shows the text with the title as the caption; pbBeep sounds a beep first.
    ''' </summary>
    Public Sub ShowMsg(ByVal psText As String, ByVal psTitle As String, ByVal pbBeep As Boolean)
        txtMsg.Text = psText
        Me.Text = psTitle
        If pbBeep Then Beep()
        Me.ShowDialog()
    End Sub
End Class
