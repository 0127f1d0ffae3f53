''' <summary>
''' The framework's date picker. DatePicked holds the chosen date in gCalendar's format.
''' </summary>
Public Class frmDate
    Inherits System.Windows.Forms.Form
    Friend WithEvents calDate As New System.Windows.Forms.MonthCalendar
    Friend WithEvents cmdOK As New System.Windows.Forms.Button
    Friend WithEvents cmdCancel As New System.Windows.Forms.Button
    Public DatePicked As String = ""

    Public Sub New()
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Controls.Add(calDate)
        calDate.MaxSelectionCount = 1
        calDate.Location = New System.Drawing.Point(8, 8)
        cmdOK.Size = New System.Drawing.Size(90, 32)
        cmdOK.Text = "確定"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.Location = New System.Drawing.Point(8, calDate.Bottom + 8)
        cmdCancel.Size = New System.Drawing.Size(90, 32)
        cmdCancel.Text = "取消"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.Location = New System.Drawing.Point(106, calDate.Bottom + 8)
        Me.Controls.Add(cmdOK)
        Me.Controls.Add(cmdCancel)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.ClientSize = New System.Drawing.Size(calDate.Right + 8, cmdOK.Bottom + 8)
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' Shows the calendar at psDate (today when it is no date) with psTitle as the caption.
    ''' False on cancel.
    ''' </summary>
    Public Function PickDate(ByVal psDate As String, ByVal psTitle As String) As Boolean
        calDate.SetDate(If(IsDate(psDate), CDate(psDate), Today))
        Me.Text = psTitle
        If Me.ShowDialog() <> DialogResult.OK Then Return False
        DatePicked = Format(calDate.SelectionStart, gCalendar)
        Return True
    End Function
End Class
