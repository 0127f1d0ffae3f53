' Stand-in for the VSPrinter8 report engine (an ActiveX control; there is no COM here). It keeps the
' document as text and shows it: paragraphs as lines, tables as rows of tab-separated cells. The
' font, position and alignment values are kept, not drawn, and nothing is printed.
Namespace VSPrinter8Lib
    Public Enum TextAlignSettings
        taLeftTop
        taJustBottom
    End Enum

    Public Class VSPrinter
        Inherits UserControl

        Private ReadOnly moText As New TextBox
        Private ReadOnly moLines As New List(Of String)

        Public Sub New()
            moText.Multiline = True
            moText.ReadOnly = True
            moText.ScrollBars = ScrollBars.Both
            moText.WordWrap = False
            moText.Dock = DockStyle.Fill
            Controls.Add(moText)
            TableSep = "|;"
        End Sub

        Public Property TableSep As String
        Public Property FontName As String
        Public Property FontSize As Single
        Public Property FontBold As Boolean
        Public Property CurrentX As Single
        Public Property CurrentY As Single
        Public Property TextAlign As TextAlignSettings

        Public Sub StartDoc()
            moLines.Clear()
            moText.Text = ""
        End Sub

        Public WriteOnly Property Paragraph As String
            Set(ByVal value As String)
                moLines.Add(value)
            End Set
        End Property

        ''' <summary>
        ''' Adds table rows: cells are split on TableSep's first character and rows on its second.
        ''' A call that continues the table before does not print the header again.
        ''' </summary>
        Public Sub AddTable(ByVal psFormat As String, ByVal psHeader As String, ByVal psBody As String,
                            Optional ByVal pvHeaderColor As Object = Nothing,
                            Optional ByVal pvBodyColor As Object = Nothing,
                            Optional ByVal pbAddToTable As Boolean = False)
            If Not pbAddToTable Then AddRows(psHeader)
            AddRows(psBody)
        End Sub

        Private Sub AddRows(ByVal psRows As String)
            For Each lsRow As String In Split(psRows, Mid(TableSep, 2, 1))
                If lsRow <> "" Then moLines.Add(Replace(lsRow, Microsoft.VisualBasic.Left(TableSep, 1), vbTab))
            Next
        End Sub

        Public Sub EndDoc()
            moText.Text = String.Join(vbCrLf, moLines)
        End Sub
    End Class
End Namespace
