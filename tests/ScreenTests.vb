''' <summary>
''' The screen's jobs, driven through its own handlers as a user drives them.
''' </summary>
<TestFixture>
Public Class ScreenTests
    ''' <summary>
    ''' A new screen is made in SetUp and disposed in TearDown, so text put into boxes by one test
    ''' never reaches the next.
    ''' </summary>
    Private moForm As fmAP611

    <SetUp>
    Public Sub OpenScreen()
        moForm = New fmAP611
    End Sub

    <TearDown>
    Public Sub CloseScreen()
        moForm.Dispose()
    End Sub

    <Test>
    Public Sub StartShowsTodayUserVersionMonthAndCategories()
        ' Constructing the form alone fills the labels, the log line and the grid. The ship range
        ' defaults to the current month's first and last days, e.g. 2024/02/01 to 2024/02/29 in
        ' February 2024.
        Dim ldFirst As Date = DateSerial(Year(Today), Month(Today), 1)
        Assert.AreEqual(Format(Today, "yyyy/MM/dd"), moForm.lblDate.Text)
        Assert.AreEqual(Environment.UserName, moForm.lblMode.Text)
        Assert.AreEqual("U.251003", moForm.lblMsg.Text)
        ' Opening the screen appends "AP611: ", the same text as lblMsg and a CRLF to the log
        ' file.
        StringAssert.EndsWith("AP611: U.251003" & vbCrLf, File.ReadAllText(gLOGFile))
        Assert.AreEqual(Format(ldFirst, "yyyy/MM/dd"), moForm.txtShipDateB.Text)
        Assert.AreEqual(Format(ldFirst.AddMonths(1).AddDays(-1), "yyyy/MM/dd"), moForm.txtShipDateE.Text)
        Assert.AreEqual({"類別編號|類別說明", "1|麵類", "2|飯類", "3|飲料"}, TestHelpers.GridRows(moForm.fgMenuType))
    End Sub

    <Test>
    Public Sub DateAndUserLabelsShowTheLogAndTheErrorFile()
        Dim lsShown As String = ""
        ' Answer has to be set up before Raise, because its timer answers frmMsg only once the
        ' double-click has shown it.
        TestHelpers.Answer(Of frmMsg)(Sub(m)
                                          lsShown = m.txtMsg.Text
                                          m.cmdOK.PerformClick()
                                      End Sub)
        TestHelpers.Raise(moForm.lblDate, "DoubleClick")
        StringAssert.Contains("AP611: U.251003", lsShown)

        ' With the error file deleted, the user label's double-click reports the missing file's
        ' path in lblMsg instead of showing a dialog.
        File.Delete(gERRFile)
        TestHelpers.Raise(moForm.lblMode, "DoubleClick")
        Assert.AreEqual("沒找到檔案:" & gERRFile, moForm.lblMsg.Text)
    End Sub

    <Test>
    Public Sub ProgramIdTooltipShowsWhenTheProgramFileWasMade()
        TestHelpers.Raise(moForm.lblProgID, "Click")
        ' The tooltip is found by reflecting into the label's private MouseEnter handler list and
        ' keeping handlers whose target is a ToolTip, so the click has to register one.
        Dim loKey As Object = GetType(Control).GetField("MouseEnterEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim loEvents As ComponentModel.EventHandlerList = GetType(ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(moForm.lblProgID)
        Dim lsTips = loEvents(loKey).GetInvocationList().Select(Function(h) h.Target).OfType(Of ToolTip)().Select(Function(t) t.GetToolTip(moForm.lblProgID))
        CollectionAssert.Contains(lsTips, CStr(File.GetCreationTime(App.Path & "/AP611.exe")))
    End Sub

    <Test>
    Public Sub ShipDateBoxesTakeThePickedDate()
        TestHelpers.Answer(Of frmDate)(Sub(d)
                                           d.calDate.SetDate(#3/5/2024#)
                                           d.cmdOK.PerformClick()
                                       End Sub)
        TestHelpers.Raise(moForm.txtShipDateB, "DoubleClick")
        Assert.AreEqual("2024/03/05", moForm.txtShipDateB.Text)

        Dim lsEnd As String = moForm.txtShipDateE.Text
        ' Cancelling the date picker leaves the end box unchanged.
        TestHelpers.Answer(Of frmDate)(Sub(d) d.cmdCancel.PerformClick())
        TestHelpers.Raise(moForm.txtShipDateE, "DoubleClick")
        Assert.AreEqual(lsEnd, moForm.txtShipDateE.Text)
    End Sub

    <Test>
    Public Sub MonthButtonsMoveTheRangeAWholeMonth()
        ' Each case is the start date typed, the button clicked, then the expected start and end.
        ' The cases cross a year both ways and reach February of a leap year, where the range ends
        ' on the 29th. Only the start box's month counts: 2024/01/20 with imgNextB gives
        ' 2024/02/01 to 2024/02/29.
        For Each lsCase As String() In {New String() {"2024/12/15", "imgNextB", "2025/01/01", "2025/01/31"},
                                        New String() {"2025/01/20", "imgPrevB", "2024/12/01", "2024/12/31"},
                                        New String() {"2024/03/15", "imgPrevB", "2024/02/01", "2024/02/29"},
                                        New String() {"2024/01/20", "imgNextB", "2024/02/01", "2024/02/29"}}
            moForm.txtShipDateB.Text = lsCase(0)
            ' The month buttons are looked up by name among pag1's controls.
            TestHelpers.Raise(moForm.pag1.Controls(lsCase(1)), "Click")
            Assert.AreEqual({lsCase(2), lsCase(3)}, {moForm.txtShipDateB.Text, moForm.txtShipDateE.Text}, lsCase(0))
        Next
    End Sub

    <Test>
    Public Sub ShipTimeBoxesTakeTheKeyedTimeOrShowTheFormatError()
        TestHelpers.Answer(Of frmNumKey)(Sub(k) Press(k, "0", "9", "3", "0", "確定"))
        TestHelpers.Raise(moForm.txtShipTimeB4, "DoubleClick")
        Assert.AreEqual("09:30", moForm.txtShipTimeB4.Text)

        ' A keyed 2460, and a cancel after one key, both bring up the format-error message. In
        ' both cases the box keeps its earlier 09:30.
        For Each lsKeys As String() In {New String() {"2", "4", "6", "0", "確定"}, New String() {"1", "取消"}}
            Dim lsMsg As String = ""
            TestHelpers.Answer(Of frmNumKey)(Sub(k) Press(k, lsKeys))
            TestHelpers.Answer(Of frmMsg)(Sub(m)
                                              lsMsg = m.txtMsg.Text
                                              m.cmdOK.PerformClick()
                                          End Sub)
            TestHelpers.Raise(moForm.txtShipTimeB4, "DoubleClick")
            Assert.AreEqual("時間格式錯誤", lsMsg)
            Assert.AreEqual("09:30", moForm.txtShipTimeB4.Text)
        Next
    End Sub

    ''' <summary>
    ''' Clicks keypad buttons by caption in the keypad's first child container. 取消 uses the keypad's
    ''' cancel button instead.
    ''' </summary>
    Private Shared Sub Press(ByVal pKeypad As frmNumKey, ByVal ParamArray psKeys() As String)
        For Each lsKey As String In psKeys
            If lsKey = "取消" Then pKeypad.cmdCancel.PerformClick() : Continue For
            ' First throws when no button has that caption, so an unknown key fails the test at
            ' once.
            pKeypad.Controls(0).Controls.OfType(Of Button)().First(Function(b) b.Text = lsKey).PerformClick()
        Next
    End Sub

    <Test>
    Public Sub InputTimeTakesFourDigitsOfAnHourAndAMinute()
        ' Each value must be refused and left unchanged in the ByRef argument: "930" is too short,
        ' "09300" too long, "2400" has hour 24 and "0960" has minute 60. Only a valid four-digit
        ' value such as "2359" is rewritten as "23:59".
        For Each lsBad As String In {"930", "09300", "2400", "0960"}
            Dim lvTime As Object = lsBad
            Assert.IsFalse(moForm.InputTime(lvTime), lsBad)
            Assert.AreEqual(lsBad, lvTime)
        Next
        Dim lvGood As Object = "2359"
        Assert.IsTrue(moForm.InputTime(lvGood))
        Assert.AreEqual("23:59", lvGood)
    End Sub

    <Test>
    Public Sub CodeBoxesTakeTheChoiceFromXxCode()
        Dim lsRows As String() = Nothing
        ' Each case holds the code box, its description box or Nothing, the grid row to pick, and
        ' the expected rows with the header as row 0.
        For Each loCase As Object() In {New Object() {moForm.txtShipTerm2, moForm.txtShipTermDscp2, 2, New String() {"代碼|交貨方式", "1|外送", "2|自取"}},
                                        New Object() {moForm.txtOrderType, moForm.txtOrderTypeDscp, 1, New String() {"代碼|訂單類型", "A|一般", "G|團購"}},
                                        New Object() {moForm.txtKPType, Nothing, 1, New String() {"|", "F|前場", "P|包裝"}}}
            TestHelpers.Answer(Of frmCombo)(Sub(c)
                                                lsRows = TestHelpers.GridRows(c.fgList)
                                                ' Row 2 picks "2|自取" for the ship term and row 1
                                                ' picks "A|一般". The code box then takes the first
                                                ' column and the description box the second.
                                                c.fgList.CurrentCell = c.fgList(0, loCase(2))
                                                c.cmdOK.PerformClick()
                                            End Sub)
            TestHelpers.Raise(loCase(0), "DoubleClick")
            ' AreEquivalent ignores row order, so only the set of rows offered is checked.
            CollectionAssert.AreEquivalent(loCase(3), lsRows)
            Dim lsChosen As String() = lsRows(loCase(2)).Split("|"c)
            Assert.AreEqual(lsChosen(0), loCase(0).Text)
            If loCase(1) IsNot Nothing Then Assert.AreEqual(lsChosen(1), loCase(1).Text)
        Next
    End Sub

    <Test>
    Public Sub CategoryReportShowsTheRangesOrdersAndWritesThemToTheCSV()
        moForm.txtShipDateB.Text = "2024/03/01"
        moForm.txtShipDateE.Text = "2024/03/31"
        moForm.txtShipTimeB4.Text = "10:00"
        moForm.txtShipTimeE4.Text = "18:00"
        Dim lsHeader As String = "項次" & vbTab & "  品 項 名 稱" & vbTab & " 數量" & vbTab & " 金 額"
        Dim lsPreview As String() = Report()
        ' Within 2024/03/01 to 2024/03/31 and 10:00 to 18:00, only categories 1 and 2 appear, each
        ' under its title and header line.
        CollectionAssert.AreEquivalent({"統計日期: 2024/03/01 至 2024/03/31",
                                        "列印類別: 麵類(編號1)", lsHeader, "#	牛肉麵	3	450", "	(午餐:2 晚餐:1 )		", "#	陽春麵	3	150",
                                        "列印類別: 飯類(編號2)", lsHeader, "#	雞肉飯	2	160"}, lsPreview)
        ' The breakdown line must directly follow its item, which AreEquivalent alone would not
        ' check.
        Assert.AreEqual("	(午餐:2 晚餐:1 )		", lsPreview(Array.IndexOf(lsPreview, "#	牛肉麵	3	450") + 1))
        Assert.Less(Array.IndexOf(lsPreview, "#	陽春麵	3	150"), Array.IndexOf(lsPreview, "列印類別: 飯類(編號2)"))
        ' The CSV sits in DAT beside the program's folder. Trailing commas are trimmed before
        ' comparing.
        Dim lsCSV = File.ReadAllLines(App.Path & "\..\DAT\訂單分類排行表.CSV").Select(Function(l) l.TrimEnd(","c))
        CollectionAssert.AreEquivalent({"", "類 別,麵類", ",(午餐:2 晚餐:1 )", ",(午餐:3 )", "類 別,飯類", ",( -:2 )"}, lsCSV)

        ' With ship term 2, 牛肉麵 falls to 1 for 150 while the other items keep their totals, and
        ' the preview still has nine lines.
        moForm.txtShipTerm2.Text = "2"
        lsPreview = Report()
        CollectionAssert.IsSubsetOf({"#	牛肉麵	1	150", "#	陽春麵	3	150", "#	雞肉飯	2	160"}, lsPreview)
        Assert.AreEqual(9, lsPreview.Length)

        File.Delete(gERRFile)
        moForm.txtShipDateB.Text = "2024/02/30"
        ' 2024/02/30 is not a real date. The click runs on a background thread with a 60-second
        ' join, so a hang fails the test instead of blocking it, and the handler must log code 13
        ' under its name.
        Dim loClick As New Threading.Thread(Sub() TestHelpers.Raise(moForm.cmdTypeOrder, "Click")) With {.IsBackground = True}
        loClick.Start()
        Assert.IsTrue(loClick.Join(60000), "a mistyped date leaves the report running")
        StringAssert.Contains("cmdTypeOrder_Click: 13 ", File.ReadAllText(gERRFile))
    End Sub

    ''' <summary>
    ''' Clicks 訂單分類統計表 and gives the preview's lines, each item's number written as #.
    ''' </summary>
    Private Function Report() As String()
        Dim lsDocument As String = ""
        TestHelpers.Answer(Of frmPrint)(Sub(p)
                                            ' The preview's text is read from the first child
                                            ' control of vsp before the dialog is closed.
                                            lsDocument = p.vsp.Controls(0).Text
                                            p.Close()
                                        End Sub)
        TestHelpers.Raise(moForm.cmdTypeOrder, "Click")
        ' (?m) makes ^ match each line start, so any leading item number plus tab becomes "#" and
        ' a tab. The text is then split on CRLF.
        Return Split(System.Text.RegularExpressions.Regex.Replace(lsDocument, "(?m)^\d+\t", "#" & vbTab), vbCrLf)
    End Function

    <Test>
    Public Sub ExitButtonEndsTheProgram()
        ' The test assembly is run under mono with "exit", which builds the screen and clicks its
        ' exit button. Main itself returns 1, so exit code 0 shows the button ended the process
        ' first.
        Using loProcess As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(TestHelpers).Assembly.Location & """ exit") With {.UseShellExecute = False})
            Assert.IsTrue(loProcess.WaitForExit(60000))
            Assert.AreEqual(0, loProcess.ExitCode)
        End Using
    End Sub

    <Test>
    Public Sub AnErrorInAHandlerIsWrittenToTheErrorFile()
        File.Delete(gERRFile)
        moForm.txtShipDateB.Text = "no date"
        ' "no date" makes the previous-month handler fail, and the error file records code 13
        ' under imgPrevB_Click.
        TestHelpers.Raise(moForm.imgPrevB, "Click")
        StringAssert.Contains("imgPrevB_Click: 13 ", File.ReadAllText(gERRFile))
    End Sub
End Class
