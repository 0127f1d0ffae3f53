''' <summary>
''' The framework's list picker: a query's rows under two captions.
''' </summary>
Public Class frmCombo
    Inherits System.Windows.Forms.Form
    Friend WithEvents fgList As New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents cmdOK As New System.Windows.Forms.Button
    Friend WithEvents cmdCancel As New System.Windows.Forms.Button

    Public Sub New()
        fgList.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        fgList.Location = New System.Drawing.Point(8, 8)
        fgList.Size = New System.Drawing.Size(300, 300)
        cmdOK.Size = New System.Drawing.Size(90, 32)
        cmdOK.Text = "確定"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.Location = New System.Drawing.Point(8, 316)
        cmdCancel.Size = New System.Drawing.Size(90, 32)
        cmdCancel.Text = "取消"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.Location = New System.Drawing.Point(106, 316)
        Me.Controls.Add(fgList)
        Me.Controls.Add(cmdOK)
        Me.Controls.Add(cmdCancel)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.ClientSize = New System.Drawing.Size(316, 356)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    End Sub

    ''' <summary>
    ''' Lists the query's rows; the chosen row's first two fields go back in psCode and psDscp.
    ''' False on cancel, or when no row is chosen.
    ''' </summary>
    Public Function PickItem(ByVal psSQL As String, ByRef psCode As String, ByRef psDscp As String,
                             ByVal psCaption1 As String, ByVal psCaption2 As String) As Boolean
        FGSetHeader(fgList, psCaption1 & "|" & psCaption2)
        FGLoad(fgList, psSQL)
        If Me.ShowDialog() <> DialogResult.OK Or fgList.Row < 1 Then Return False
        psCode = fgList.TextMatrix(fgList.Row, 0)
        psDscp = fgList.TextMatrix(fgList.Row, 1)
        Return True
    End Function
End Class
