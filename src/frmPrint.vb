''' <summary>
''' The framework's report preview: the report engine (vsp) fills the form, and the caption shows
''' the report's program id and header.
''' </summary>
Public Class frmPrint
    Inherits System.Windows.Forms.Form
    Public fvHeader As String = ""
    Public fvProgID As String = ""
    Public vsp As New VSPrinter8Lib.VSPrinter

    Public Sub New()
        vsp.Dock = DockStyle.Fill
        Me.Controls.Add(vsp)
        Me.ClientSize = New System.Drawing.Size(760, 540)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    End Sub

    Private Sub frmPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = fvProgID & " " & fvHeader
    End Sub
End Class
