''' <summary>
''' The tests' start as the program starts, and what they do as a user would.
''' </summary>
<SetUpFixture>
Public Class TestHelpers
    <OneTimeSetUp>
    Public Sub StartAsTheProgram()
        InitGlobals()
    End Sub

    ''' <summary>
    ''' With "exit", the exit test's own process: the screen as the program starts it, then 結束.
    ''' </summary>
    Public Shared Function Main(ByVal args() As String) As Integer
        If args.Length > 0 AndAlso args(0) = "exit" Then
            InitGlobals()
            Raise(New fmAP611().cmdExit, "Click")
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Raises a control's event, such as "Click" or "DoubleClick", as a user would.
    ''' </summary>
    Public Shared Sub Raise(ByVal pControl As Control, ByVal psEvent As String)
        GetType(Control).GetMethod("On" & psEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pControl, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Does pAnswer to the dialog of type T once the code under test shows it.
    ''' </summary>
    Public Shared Sub Answer(Of T As Form)(ByVal pAnswer As Action(Of T))
        Dim loTimer As New Timer With {.Interval = 100}
        AddHandler loTimer.Tick, Sub()
                                     Dim loDialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                     If loDialog Is Nothing Then Return
                                     loTimer.Dispose()
                                     pAnswer(loDialog)
                                 End Sub
        loTimer.Start()
    End Sub

    ''' <summary>
    ''' The grid's rows, each as its cells joined by "|".
    ''' </summary>
    Public Shared Function GridRows(ByVal pGrid As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic) As String()
        Return Enumerable.Range(0, pGrid.Rows).Select(Function(r) String.Join("|", Enumerable.Range(0, pGrid.Cols).Select(Function(c) pGrid.TextMatrix(r, c)))).ToArray()
    End Function
End Class
