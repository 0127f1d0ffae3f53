' Stand-in for ComponentOne's C1FlexGridClassic (C1.Win.C1FlexGrid.Classic), which no registry
' serves: a working grid on DataGridView. Row 0 is the header row, as in the grid it replaces.
Namespace C1.Win.C1FlexGrid
    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Enum FileFormatEnum
        TextComma
    End Enum
End Namespace

Namespace C1.Win.C1FlexGrid.Classic
    Public Enum CellPropertySettings
        flexcpAlignment
    End Enum

    Public Enum AlignmentSettings
        flexAlignCenterCenter
    End Enum

    Public Enum SelModeSettings
        flexSelectionByRow
    End Enum

    Public Class C1FlexGridClassic
        Inherits DataGridView

        Private msColumnInfo As String = ""
        Private meSelectionMode As SelModeSettings

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            Me.ReadOnly = True
            RowHeadersVisible = False
            ColumnHeadersVisible = False
            ClipSeparators = vbTab & vbCr
        End Sub

        Public Property ClipSeparators As String
        ''' <summary>
        ''' These values are only stored; unlike the real grid, setting them changes nothing on
        ''' screen.
        ''' </summary>
        Public Property ExtendLastCol As Boolean
        Public Property FixedCols As Integer
        Public Property GridColorFixed As Color
        Public Property NodeClosedPicture As Image
        Public Property NodeOpenPicture As Image
        Public Property OutlineCol As Integer
        Public Property RowHeightMin As Integer
        Public Property StyleInfo As String
        Public Property TreeColor As Color
        Public Property VisualStyle As C1.Win.C1FlexGrid.VisualStyle

        ''' <summary>
        ''' The first number of the column info is the number of columns.
        ''' </summary>
        Public Property ColumnInfo As String
            Get
                Return msColumnInfo
            End Get
            Set(ByVal value As String)
                msColumnInfo = value
                Cols = CInt(Val(value))
            End Set
        End Property

        Public Shadows Property SelectionMode As SelModeSettings
            Get
                Return meSelectionMode
            End Get
            Set(ByVal value As SelModeSettings)
                meSelectionMode = value
                MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return ColumnCount
            End Get
            Set(ByVal value As Integer)
                ColumnCount = value
            End Set
        End Property

        ''' <summary>
        ''' Rows counts the header row, so Rows = 1 leaves the header only.
        ''' </summary>
        Public Shadows Property Rows As Integer
            Get
                Return MyBase.Rows.Count
            End Get
            Set(ByVal value As Integer)
                While MyBase.Rows.Count > value
                    MyBase.Rows.RemoveAt(MyBase.Rows.Count - 1)
                End While
                If MyBase.Rows.Count < value Then MyBase.Rows.Add(value - MyBase.Rows.Count)
                If value > 0 Then
                    MyBase.Rows(0).Frozen = True
                    MyBase.Rows(0).DefaultCellStyle.BackColor = SystemColors.Control
                    MyBase.Rows(0).DefaultCellStyle.SelectionBackColor = SystemColors.Control
                    MyBase.Rows(0).DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
                End If
            End Set
        End Property

        ''' <summary>
        ''' The selected row, or -1.
        ''' </summary>
        Public ReadOnly Property Row As Integer
            Get
                If CurrentRow Is Nothing Then Return -1
                Return CurrentRow.Index
            End Get
        End Property

        Public Property TextMatrix(ByVal piRow As Integer, ByVal piCol As Integer) As String
            Get
                Return MyBase.Rows(piRow).Cells(piCol).Value & ""
            End Get
            Set(ByVal value As String)
                MyBase.Rows(piRow).Cells(piCol).Value = value
            End Set
        End Property

        Public Property RowData(ByVal piRow As Integer) As Object
            Get
                Return MyBase.Rows(piRow).Tag
            End Get
            Set(ByVal value As Object)
                MyBase.Rows(piRow).Tag = value
            End Set
        End Property

        ''' <summary>
        ''' pSetting and value are ignored, and every call centers the cell, whereas the real grid
        ''' sets whichever cell property is named to the given value.
        ''' </summary>
        Public WriteOnly Property Cell(ByVal pSetting As CellPropertySettings, ByVal piRow As Integer, ByVal piCol As Integer) As Object
            Set(ByVal value As Object)
                MyBase.Rows(piRow).Cells(piCol).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End Set
        End Property

        ''' <summary>
        ''' Adds a row: the cells are split on the first clip separator, and the text stops at the
        ''' second one, the row separator.
        ''' </summary>
        Public Sub AddItem(ByVal psItem As String)
            Dim lsRowSep As String = Mid(ClipSeparators, 2, 1)
            If lsRowSep <> "" AndAlso psItem.Contains(lsRowSep) Then
                psItem = psItem.Substring(0, psItem.IndexOf(lsRowSep))
            End If
            Dim lsCells() As String = Split(psItem, Microsoft.VisualBasic.Left(ClipSeparators, 1))
            If Cols < lsCells.Length Then Cols = lsCells.Length
            MyBase.Rows.Add(lsCells)
        End Sub

        ''' <summary>
        ''' Writes every row, the header row too, as comma-separated values.
        ''' </summary>
        Public Sub SaveGrid(ByVal psFileName As String, ByVal pFormat As C1.Win.C1FlexGrid.FileFormatEnum)
            ' pFormat is ignored and the text always goes out comma-separated in the default
            ' encoding, whereas the real grid writes in the format it is given.
            Dim lsLines As New List(Of String)
            For Each loRow As DataGridViewRow In MyBase.Rows
                Dim lsCells As New List(Of String)
                For Each loCell As DataGridViewCell In loRow.Cells
                    Dim lsValue As String = loCell.Value & ""
                    If lsValue.IndexOfAny(New Char() {","c, """"c, ControlChars.Lf}) >= 0 Then
                        lsValue = """" & lsValue.Replace("""", """""") & """"
                    End If
                    lsCells.Add(lsValue)
                Next
                lsLines.Add(String.Join(",", lsCells))
            Next
            System.IO.File.WriteAllLines(psFileName, lsLines, System.Text.Encoding.Default)
        End Sub
    End Class
End Namespace
