''' <summary>
''' The framework's globals and the helpers that its screens share. The start sets the globals.
''' </summary>
Public Module modGlobal
    Public vSQL As String
    Public goFC As FitsConnection
    ''' <summary>
    ''' The date format of the screens. The month buttons keep its 8-character "yyyy/MM/" prefix.
    ''' </summary>
    Public gCalendar As String = "yyyy/MM/dd"
    Public gUserID As String
    Public gLOGFile As String
    Public gERRFile As String

    Public Sub DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sets the form's caption to the program's name, followed by the user when pbShowUser.
    ''' </summary>
    Public Sub initCaption(ByVal pForm As Form, ByVal pbShowUser As Boolean)
        pForm.Text = My.Application.Info.AssemblyName
        If pbShowUser Then pForm.Text = pForm.Text & " - " & gUserID
    End Sub

    Public Sub WriteLog(ByVal psText As String)
        AppendLine(gLOGFile, psText)
    End Sub

    ''' <summary>
    ''' Writes the error in Err to the error file. The caller goes on with Resume Next.
    ''' </summary>
    Public Sub ErrorProc(ByVal psProcName As String)
        AppendLine(gERRFile, psProcName & ": " & Err.Number & " " & Err.Description)
    End Sub

    Private Sub AppendLine(ByVal psFileName As String, ByVal psText As String)
        System.IO.File.AppendAllText(psFileName, Format(Now, gCalendar & " HH:mm:ss") & " " & psText & vbCrLf)
    End Sub

    ''' <summary>
    ''' Format that also takes a date written as text.
    ''' </summary>
    Public Function FormatFS(ByVal pvValue As Object, ByVal psFormat As String) As String
        If TypeOf pvValue Is String AndAlso IsDate(pvValue) Then pvValue = CDate(pvValue)
        Return Format(pvValue, psFormat)
    End Function

    ''' <summary>
    ''' Val that takes Nothing and a database null as 0.
    ''' </summary>
    Public Function ValFS(ByVal pvValue As Object) As Double
        Return Val(pvValue & "")
    End Function

    Public Function LeftFS(ByVal pvValue As Object, ByVal piLength As Integer) As String
        Return Left(pvValue & "", piLength)
    End Function

    ''' <summary>
    ''' The value as a quoted SQL string literal; pbUnicode marks it as national text (N'...').
    ''' </summary>
    Public Function QuotStr(ByVal pvValue As Object, ByVal pbUnicode As Boolean) As String
        QuotStr = "'" & Replace(pvValue & "", "'", "''") & "'"
        If pbUnicode Then QuotStr = "N" & QuotStr
    End Function

    ''' <summary>
    ''' The translation hook. There is no translation table, so the text comes back unchanged.
    ''' </summary>
    Public Function _T(ByVal psText As String, ByVal psKey As String) As String
        Return psText
    End Function

    ''' <summary>
    ''' Sets the grid's columns from a header such as "a|b" and leaves the header row only.
    ''' </summary>
    Public Sub FGSetHeader(ByVal pGrid As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic, ByVal psHeader As String)
        Dim lsCaptions() As String = Split(psHeader, "|")
        pGrid.Cols = lsCaptions.Length
        pGrid.Rows = 1
        For i As Integer = 0 To lsCaptions.Length - 1
            pGrid.TextMatrix(0, i) = lsCaptions(i)
        Next
    End Sub

    ''' <summary>
    ''' Puts the query's rows under the grid's header row.
    ''' </summary>
    Public Sub FGLoad(ByVal pGrid As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic, ByVal psSQL As String)
        Dim loRS As IRecordSetBase = goFC.Execute(psSQL)
        While loRS.EOF = False
            pGrid.AddItem(loRS.WriteToLine(False, Left(pGrid.ClipSeparators, 1)))
            loRS.MoveNext()
        End While
    End Sub

    Public Function FileExists(ByVal psFileName As String) As Boolean
        Return System.IO.File.Exists(psFileName)
    End Function

    ''' <summary>
    ''' Shows a text file's content (there is no Notepad here).
    ''' </summary>
    Public Sub OpenTxtFile(ByVal psFileName As String)
        frmMsg.ShowMsg(System.IO.File.ReadAllText(psFileName), psFileName, False)
    End Sub

    ''' <summary>
    ''' Shows a message in a label; a non-zero piLevel shows it in red.
    ''' </summary>
    Public Sub DisplblMsg(ByVal pLabel As Label, ByVal psText As String, ByVal piLevel As Integer)
        pLabel.Text = psText
        pLabel.ForeColor = If(piLevel = 0, SystemColors.ControlText, Color.Red)
    End Sub
End Module
