''' <summary>
''' The framework's keypad for digits.
''' </summary>
Public Class frmNumKey
    Inherits System.Windows.Forms.Form
    Friend WithEvents txtValue As New System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As New System.Windows.Forms.Button

    Public Sub New()
        ' Three columns take the twelve keys row by row, giving 7 8 9 on the top row and clear, 0
        ' and OK on the bottom row.
        Dim loKeys As New System.Windows.Forms.TableLayoutPanel
        loKeys.Dock = DockStyle.Fill
        loKeys.ColumnCount = 3
        For Each lsKey As String In New String() {"7", "8", "9", "4", "5", "6", "1", "2", "3", "清除", "0", "確定"}
            Dim loKey As New System.Windows.Forms.Button
            loKey.Text = lsKey
            loKey.Size = New System.Drawing.Size(70, 50)
            AddHandler loKey.Click, AddressOf Key_Click
            loKeys.Controls.Add(loKey)
        Next
        txtValue.ReadOnly = True
        txtValue.Dock = DockStyle.Top
        cmdCancel.Size = New System.Drawing.Size(90, 32)
        cmdCancel.Text = "取消"
        cmdCancel.Dock = DockStyle.Bottom
        cmdCancel.DialogResult = DialogResult.Cancel
        ' The Fill panel is added first so that the Top text box and the Bottom cancel button take
        ' their edges before it fills the rest.
        Me.Controls.Add(loKeys)
        Me.Controls.Add(txtValue)
        Me.Controls.Add(cmdCancel)
        Me.CancelButton = cmdCancel
        Me.ClientSize = New System.Drawing.Size(240, 300)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    End Sub

    Private Sub Key_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' sender is late-bound, so its Text is read at run time. The two labels here must match
        ' the texts given in New, or those keys would be appended as if they were digits.
        Select Case sender.Text
            Case "清除"
                txtValue.Text = ""
            Case "確定"
                ' Setting DialogResult on a modal form closes it and ends ShowDialog with OK.
                Me.DialogResult = DialogResult.OK
            Case Else
                txtValue.Text = txtValue.Text & sender.Text
        End Select
    End Sub

    ''' <summary>
    ''' Shows the keypad with psPrompt as the caption and psDefault keyed in. What is keyed goes
    ''' back in psValue; "" on cancel.
    ''' </summary>
    Public Sub ShowInput(ByRef psValue As String, ByVal psPrompt As String, ByVal psDefault As String)
        Me.Text = psPrompt
        txtValue.Text = psDefault
        ' Cancel, by button or Esc, gives "" even when psDefault was shown.
        If Me.ShowDialog() = DialogResult.OK Then psValue = txtValue.Text Else psValue = ""
    End Sub
End Class
