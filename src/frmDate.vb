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
        calDate.MaxSelectionCount = 1
        calDate.Location = New System.Drawing.Point(8, 8)
        cmdOK.Text = "確定"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.Location = New System.Drawing.Point(8, 190)
        cmdCancel.Text = "取消"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.Location = New System.Drawing.Point(100, 190)
        Me.Controls.Add(calDate)
        Me.Controls.Add(cmdOK)
        Me.Controls.Add(cmdCancel)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.ClientSize = New System.Drawing.Size(250, 225)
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
