' A Windows form that builds an order report grouped by menu type for a chosen ship-date and time
' range, with an optional shipping-term filter. initForm fills the header labels, sets the range
' to the current month and loads the menu-type grid. The date arrows, pickers and time keypad let
' the user change the range, and cmdTypeOrder_Click does the work. That method builds one shared
' SQL condition string and reuses it in a query for the type list and a per-type item query. It
' prints through a frmPrint preview and copies the rows to the hidden fgTmp grid, which is saved
' as CSV.
Partial Public Class fmAP611
    ''' <summary>
    ''' Version tag shown in lblMsg and written to the log when initForm runs.
    ''' </summary>
    Dim msVER_ID As String = "U.251003"

    ''' <summary>
    ''' Sizer and cursor are locked during setup and restored at the end. Because each error handler
    ''' resumes with the next statement, one failed step is logged through ErrorProc and setup
    ''' continues.
    ''' </summary>
    Private Sub initForm()
        On Error GoTo ErrHandler
        C1SizerLight1.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        DoEvents()

        Dim myTip As New ToolTip
        myTip.SetToolTip(lblProgID, App.UpdateDate)

        Me.Text = ""
        initCaption(Me, False)

        lblDate.Text = Format(Now, gCalendar)
        lblMode.Text = gUserID
        lblMsg.Text = msVER_ID
        WriteLog(lblProgID.Text & ": " & msVER_ID)

        Timer1.Interval = 1000
        Timer1.Enabled = False

        Dim lsDate As Date
        Dim leDate As Date
        ' The range starts on day one of the current month. Adding a month and then subtracting a
        ' day gives that month's last day, so any day in February gives Feb 1 to Feb 28 or 29, and
        ' 31-day months end on the 31st.
        lsDate = DateSerial(Year(Now), Month(Now), 1)
        txtShipDateB.Text = FormatFS(lsDate, gCalendar)
        leDate = DateAdd(DateInterval.Month, 1, lsDate)
        leDate = DateAdd(DateInterval.Day, -1, leDate)
        txtShipDateE.Text = FormatFS(leDate, gCalendar)

        ' The "|"-separated header supplies two column titles, matching the TypeNo and TypeName
        ' columns of the query loaded next.
        FGSetHeader(fgMenuType, _T("類別編號|類別說明", ""))
        vSQL = "Select TypeNo , TypeName From MenuType Order by TypeNo "
        FGLoad(fgMenuType, vSQL)

        Me.Cursor = Cursors.Default
        DoEvents()
        C1SizerLight1.Enabled = True
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("initForm")
        Resume Next
    End Sub

    ''' <summary>
    ''' Double-clicking the date label opens the log file if it exists; otherwise the missing path
    ''' is shown in lblMsg.
    ''' </summary>
    Private Sub lblDate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        If FileExists(gLOGFile) Then
            OpenTxtFile(gLOGFile)
        Else
            msResults = _T("沒找到檔案:", "") & gLOGFile
            DisplblMsg(lblMsg, msResults, 0)
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("lblDate_DoubleClick")
        Resume Next
    End Sub

    ''' <summary>
    ''' Same as the date label, but for the error file, opened from the mode label.
    ''' </summary>
    Private Sub lblMode_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMode.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        If FileExists(gERRFile) Then
            OpenTxtFile(gERRFile)
        Else
            msResults = _T("沒找到檔案:", "") & gERRFile
            DisplblMsg(lblMsg, msResults, 0)
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("lblMode_DoubleClick")
        Resume Next
    End Sub

    ''' <summary>
    ''' Appends a timestamped, tab-separated row to fgMenuType and mirrors it to the log.
    ''' </summary>
    Private Sub writeFG(ByVal psType As String, ByVal psMessage As String)
        On Error GoTo ErrHandler
        ' Passing "-" for both arguments is a reset signal: the grid is cut back to its header row
        ' and nothing is logged.
        If psType = "-" And psMessage = "-" Then
            fgMenuType.Rows = 1
            Exit Sub
        End If

        Dim msTemp As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & _
                                psType & vbTab & psMessage
        fgMenuType.AddItem(msTemp)
        WriteLog(psType & ":" & psMessage)
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("writeFG")
        Resume Next
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not only this form, so no form closing events run.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        End
    End Sub

    Private Sub fmAP611_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Each tick overwrites lblMode, which initForm filled with the user ID, with the current clock
    ''' time. initForm leaves the timer disabled, so this runs only once something enables it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim msDate As String
        msDate = Format(Now, "HH:mm:ss")
        lblMode.Text = msDate
    End Sub

    Private Sub cmdViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo ErrHandler
        Dim msPath As String
        msPath = Application.StartupPath
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("cmdViewLog_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Finds the running assembly's file name, looks that name up under the startup folder, and
    ''' shows its file creation time as a tooltip on the program ID label.
    ''' </summary>
    Private Sub lblProgID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProgID.Click
        On Error GoTo ErrHandler
        Dim msPath As String
        Dim msAppName As String
        Dim infoReader As System.IO.FileInfo
        msPath = Application.StartupPath

        msAppName = Reflection.Assembly.GetExecutingAssembly.Location
        msAppName = System.IO.Path.GetFileName(msAppName)
        infoReader = My.Computer.FileSystem.GetFileInfo(msPath & "\" & msAppName)

        Dim myTip As New ToolTip
        myTip.SetToolTip(lblProgID, infoReader.CreationTime)
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("lblProgID_Click")
        Resume Next
    End Sub

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdViewLog_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Builds the report. It makes one filter string, lists distinct types, sums each item per
    ''' type, adds a per-price breakdown line from OrderI, previews the document, then saves fgTmp
    ''' as CSV.
    ''' </summary>
    Private Sub cmdTypeOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeOrder.Click
        On Error GoTo ErrHandler
        Dim moPrint As frmPrint
        Dim moRS As FitsRS
        Dim moRS_I As FitsRS
        Dim moRS_I_Det As FitsRS
        Dim msResults As String = ""
        Dim msTemp As String = ""

        Dim mvDateBg As Object = txtShipDateB.Text
        Dim mvDateEd As Object = txtShipDateE.Text

        ' Blank time boxes fall back to "00:00" and "23:59", so an empty start or end time covers
        ' the whole day.
        Dim mvTimeBg As Object
        If Trim(txtShipTimeB4.Text) <> "" Then
            mvTimeBg = Trim(txtShipTimeB4.Text)
        Else
            mvTimeBg = "00:00"
        End If
        Dim mvTimeEd As Object
        If Trim(txtShipTimeE4.Text) <> "" Then
            mvTimeEd = Trim(txtShipTimeE4.Text)
        Else
            mvTimeEd = "23:59"
        End If
        Dim mvAmt As Object
        Dim mvQty As Object

        Dim mvTypeNo As Object
        Dim mvTypeName As Object

        Dim msItemName As String

        Dim msPriceCap As Object
        Dim mvPriceCap As Object
        Dim mvCount As Object
        Dim mvDetCount As Object

        Dim msCond As Object

        Dim mvTypeSum As Object

        Dim msPageForm As String
        Dim msPageHeader As String

        ' The dates are compared as text. For a multi-day range a line matches if it falls on a
        ' day strictly between the two dates, on the start date at or after the start time, or on
        ' the end date at or before the end time. For start 1st 08:00 and end 3rd 17:00, all of
        ' the 2nd matches, the 1st from 08:00 and the 3rd up to 17:00.
        If mvDateBg <> mvDateEd Then
            msCond = msCond & " and ( "
            msCond = msCond & " ( "
            msCond = msCond & "   " & "i.shipdate > " & goFC.QuotDate(mvDateBg)
            msCond = msCond & "   " & "and i.shipdate < " & goFC.QuotDate(mvDateEd)
            msCond = msCond & " )"
            msCond = msCond & " or "
            msCond = msCond & " ( "
            msCond = msCond & " " & "i.shipdate =  " & goFC.QuotDate(mvDateBg)
            msCond = msCond & " and i.shiptime >=  " & QuotStr(mvTimeBg, False)
            msCond = msCond & " ) "
            msCond = msCond & " or "
            msCond = msCond & " ( "
            msCond = msCond & " " & "i.shipdate =  " & goFC.QuotDate(mvDateEd)
            msCond = msCond & " and i.shiptime <=  " & QuotStr(mvTimeEd, False)
            msCond = msCond & " ) "
            msCond = msCond & " ) "
        Else
            ' When both dates are the same, the filter becomes a single time window within that
            ' day.
            msCond = msCond & " and i.shipdate = " & goFC.QuotDate(mvDateBg)
            msCond = msCond & " and i.shiptime >= " & QuotStr(mvTimeBg, False)
            msCond = msCond & " and i.shiptime <= " & QuotStr(mvTimeEd, False)
        End If
        ' The shipping-term filter is added only when a term was entered.
        If txtShipTerm2.Text <> "" Then
            msCond = msCond & " and h.shipterm = " & QuotStr(txtShipTerm2.Text, False)
        End If
        ' Each piece begins with " and " so the whole string can follow "Where 1 = 1" or the
        ' TypeNo test. The header status must differ from each of three literal values. Through
        ' the left join, a line with no matching header has a NULL status, fails these tests and
        ' is dropped.
        msCond = msCond & " and h.status <> '已作廢' "
        msCond = msCond & " and h.status <> '已取消' "
        msCond = msCond & " and h.status <> '作廢' "

        moPrint = New frmPrint

        moPrint.fvHeader = _T("訂單分類排行表", "")
        moPrint.fvProgID = "BK0611_C"

        ' "#" separates cells and ";" ends a row. fgTmp uses the same separators, so one result
        ' string can go to both the printer table and the grid.
        moPrint.vsp.TableSep = "#;"
        fgTmp.ClipSeparators = moPrint.vsp.TableSep
        ' Cutting fgTmp back to its header row keeps rows from a previous run out of this CSV.
        fgTmp.Rows = 1
        Me.Cursor = Cursors.WaitCursor

        ' The outer query gives one row per type that has matching lines. It is sorted by TypeNo,
        ' which sets the order of the printed sections.
        vSQL = "Select Distinct i.TypeNo, i.TypeName "
        vSQL = vSQL & " FROM PO_I i left join PO_H h"
        vSQL = vSQL & " ON i.orderno = h.orderno"
        vSQL = vSQL & " Where 1 = 1 "
        vSQL = vSQL & msCond
        vSQL = vSQL & " Order By TypeNo"
        moRS = goFC.Execute(vSQL, 0)
        '設定報表資料來源(DataSource)
        With moPrint.vsp
            .StartDoc()
            .FontName = _T("細明體", "")
            .CurrentY = .CurrentY + 200
            .TextAlign = VSPrinter8Lib.TextAlignSettings.taJustBottom
            .Paragraph = _T("統計日期: ", "") & mvDateBg & _T(" 至 ", "") & mvDateEd
            While moRS.EOF = False
                mvTypeNo = moRS("typeno") & ""
                mvTypeName = moRS("TypeName") & ""
                msResults = _T("類 別", "") & "#" & mvTypeName
                fgTmp.AddItem(msResults)
                ' The type heading row in fgTmp is centred in both cells.
                fgTmp.Cell(C1.Win.C1FlexGrid.Classic.CellPropertySettings.flexcpAlignment, fgTmp.Rows - 1, 0) = C1.Win.C1FlexGrid.Classic.AlignmentSettings.flexAlignCenterCenter
                fgTmp.Cell(C1.Win.C1FlexGrid.Classic.CellPropertySettings.flexcpAlignment, fgTmp.Rows - 1, 1) = C1.Win.C1FlexGrid.Classic.AlignmentSettings.flexAlignCenterCenter
                ' RowData "T" marks the type heading rows in fgTmp, as opposed to breakdown rows.
                fgTmp.RowData(fgTmp.Rows - 1) = "T"
                '表尾的加總
                mvTypeSum = 0
                .CurrentY = .CurrentY + 150
                .CurrentX = 2000
                .FontBold = True
                .FontSize = 12
                .TextAlign = VSPrinter8Lib.TextAlignSettings.taLeftTop
                '分類分的時候需要印出
                .Paragraph = _T("列印類別: ", "") & mvTypeName & _T("(編號", "") & mvTypeNo & ")"
                .CurrentY = .CurrentY + 100
                ' Four table columns: item number, item name, quantity and amount, 900, 2800, 1000
                ' and 1200 wide. The same layout and header are reused for every row of this type.
                msPageForm = "^900#<2800#>1000#>1200;"
                msPageHeader = _T("項次#  品 項 名 稱# 數量# 金 額;", "")
                .CurrentY = .CurrentY + 100
                .TextAlign = VSPrinter8Lib.TextAlignSettings.taJustBottom
                .AddTable(msPageForm, "", msPageHeader)

                ' Sums quantity and amount per item name for this type under the same shared
                ' filter. TypeNo is passed through ValFS, so it is compared as a number.
                vSQL = "Select i.ItemName, "
                vSQL = vSQL & " Sum(i.Qty) as SumQty, Sum(i.Amt) as SumAmt "
                vSQL = vSQL & " From PO_I i left join PO_H h "
                vSQL = vSQL & " ON i.orderno = h.orderno"
                vSQL = vSQL & " Where TypeNo = " & ValFS(mvTypeNo)
                vSQL = vSQL & msCond
                vSQL = vSQL & " Group By i.ItemName "
                moRS_I = goFC.Execute(vSQL, 0)

                ' mvCount numbers the items from 1 inside each type and resets for the next one.
                mvCount = 0
                While moRS_I.EOF = False
                    mvCount = mvCount + 1
                    msItemName = _T(moRS_I("itemname") & "", "")
                    mvAmt = ValFS(moRS_I("SumAmt") & "")
                    mvQty = ValFS(moRS_I("SumQty") & "")

                    msResults = ""
                    msResults = msResults & mvCount & "#"
                    msResults = msResults & msItemName & "#"
                    msResults = msResults & mvQty & "#"
                    msResults = msResults & mvAmt & ";"
                    .AddTable(msPageForm, msPageHeader, msResults, "", "", True)

                    ' The breakdown reads OrderI rather than PO_I and filters on filedate, using
                    ' the date and time text joined as "date time". Its window is therefore a
                    ' continuous span from start to end, not the three-part ship-date condition.
                    vSQL = "Select ItemName, PriceType, PriceCap, "
                    vSQL = vSQL & " Sum(Qty) as SumQty, Sum(Amt) as SumAmt "
                    vSQL = vSQL & " From OrderI "
                    vSQL = vSQL & " Where TypeNo = " & ValFS(mvTypeNo)
                    vSQL = vSQL & "   AND ItemName = " & QuotStr(msItemName, False)
                    vSQL = vSQL & "   AND filedate >= " & goFC.QuotDate(mvDateBg & " " & mvTimeBg)
                    vSQL = vSQL & "   AND filedate <= " & goFC.QuotDate(mvDateEd & " " & mvTimeEd)
                    vSQL = vSQL & " Group By ItemName, PriceType, PriceCap "
                    vSQL = vSQL & " Order By PriceType "
                    moRS_I_Det = goFC.Execute(vSQL, 0)

                    '時段單價: 存放時段和單價和數量印出用
                    msPriceCap = ""
                    mvDetCount = 0
                    ' Builds one "cap:qty " pair per price group; a blank cap is shown as " -".
                    ' Groups with cap A and qty 3, then a blank cap with qty 2, give "A:3  -:2 ",
                    ' printed inside parentheses in the name column.
                    While moRS_I_Det.EOF = False
                        mvPriceCap = moRS_I_Det("PriceCap") & ""
                        If mvPriceCap = "" Then
                            mvPriceCap = " -"
                        End If
                        mvAmt = ValFS(moRS_I_Det("SumAmt") & "")
                        mvQty = ValFS(moRS_I_Det("SumQty") & "")
                        msPriceCap = msPriceCap & mvPriceCap & ":" & mvQty & " "
                        mvDetCount = mvDetCount + 1
                        moRS_I_Det.MoveNext()
                    End While
                    msResults = ""
                    msResults = msResults & "#"
                    msResults = msResults & "(" & msPriceCap & ")" & "#"
                    msResults = msResults & "#"
                    msResults = msResults & ";"

                    '將時段資訊印出
                    If mvDetCount > 1 Then
                        .AddTable(msPageForm, msPageHeader, msResults, "", "", True)
                    End If

                    '表尾的加總
                    mvTypeSum = mvTypeSum + mvAmt
                    ' fgTmp gets the breakdown row for every item, even when it was not printed;
                    ' the item's own total line is not added to the grid.
                    fgTmp.AddItem(msResults)

                    moRS_I.MoveNext()
                End While

                msResults = ""

                moRS.MoveNext()
            End While

            ' The document must be closed with EndDoc before the modal preview is shown.
            .EndDoc()
        End With
        moPrint.ShowDialog()

        '寫檔.........................
ExitProc:
        On Error Resume Next
        ' ExitProc is reached both on success and from the handler, so the CSV save and cursor
        ' reset always run. The file goes to the DAT folder next to the application folder, and
        ' errors here are ignored.
        fgTmp.SaveGrid(App.Path & _T("\..\DAT\訂單分類排行表.CSV", ""), C1.Win.C1FlexGrid.FileFormatEnum.TextComma)

        msTemp = _T("存檔名稱:..\DAT\訂單分類排行表.CSV", "")
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandler:
        ErrorProc("cmdTypeOrder_Click")
        ' Unlike the other handlers, this one jumps to ExitProc, so an error ends report building
        ' but still saves whatever rows fgTmp holds.
        Resume ExitProc
    End Sub

    Private Sub txtShipDateB_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipDateB.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        ' If the picker is cancelled, the start date is left unchanged.
        If frmDate.PickDate("", "") = False Then
            Exit Sub
        Else
            txtShipDateB.Text = frmDate.DatePicked
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtShipDateB_DoubleClick")
        Resume Next
    End Sub

    Private Sub txtShipDateB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipDateB.TextChanged
    End Sub

    Private Sub txtShipDateE_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipDateE.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        ' If the picker is cancelled, the end date is left unchanged.
        If frmDate.PickDate("", "") = False Then
            Exit Sub
        Else
            txtShipDateE.Text = frmDate.DatePicked
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtShipDateE_DoubleClick")
        Resume Next
    End Sub

    Private Sub txtShipDateE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipDateE.TextChanged
    End Sub

    Private Sub txtOrderType_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrderType.DoubleClick
        On Error GoTo ErrHandler

        Dim msResults As String = ""
        Dim msTemp As String = ""

        ' Offers OrderType codes from xxCode, sorted by code, with the code and description boxes
        ' passed to the picker.
        vSQL = "Select Code , Dscp From xxCode "
        vSQL = vSQL & " Where CodeType = 'OrderType'"
        vSQL = vSQL & " Order by Code "
        frmCombo.PickItem(vSQL, txtOrderType.Text, txtOrderTypeDscp.Text, _T("代碼", ""), _T("訂單類型", ""))

ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtOrderType_DoubleClick")
        Resume Next
    End Sub

    Private Sub txtOrderType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrderType.TextChanged
    End Sub

    Private Sub txtShipTerm2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipTerm2.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        Dim mlReturn As Boolean

        ' The chosen ShipTerm code becomes the h.shipterm filter in the report.
        vSQL = "Select Code , Dscp From xxCode "
        vSQL = vSQL & " Where CodeType = 'ShipTerm'"
        vSQL = vSQL & " Order by Code "
        mlReturn = frmCombo.PickItem(vSQL, txtShipTerm2.Text, txtShipTermDscp2.Text, _T("代碼", ""), _T("交貨方式", ""))
        If mlReturn = False Then
            Exit Sub
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtShipTerm2_DoubleClick")
        Resume Next
    End Sub

    Private Sub txtShipTerm2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipTerm2.TextChanged
    End Sub

    Private Sub txtShipTimeB4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipTimeB4.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        Dim mvTime As Object = ""
        ' An empty mvTime makes InputTime prompt on the numeric keypad; on success the box gets
        ' the "HH:MM" form used by the report's time filter.
        If InputTime(mvTime) = True Then
            txtShipTimeB4.Text = mvTime
        Else
            msResults = _T("時間格式錯誤", "")
            frmMsg.ShowMsg(msResults, "", False)
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtShipTimeB4_DoubleClick")
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks a time given as four digits, HHMM, and on success rewrites pvTime as "HH:MM" and
    ''' returns True. A blank pvTime asks for input on the keypad first. Any length other than 4, an
    ''' hour outside 0–23 or a minute outside 0–59 returns False. "0930" becomes "09:30", while
    ''' "2460" fails on the hour.
    ''' </summary>
    Function InputTime(ByRef pvTime As Object) As Object
        On Error GoTo ErrHandler
        InputTime = False
        Dim msTime As String
        Dim mvHour As Object
        Dim mvMinute As Object
        Dim msResults As String

        If pvTime = "" Then
            frmNumKey.ShowInput(msTime, _T("輸入4位數時間(HHMM)", ""), "")
        Else
            msTime = pvTime
        End If
        If Len(msTime) < 4 Or Len(msTime) > 4 Then
            Exit Function
        End If
        mvHour = ValFS(Mid(msTime, 1, 2))
        mvMinute = ValFS(Mid(msTime, 3, 2))
        If mvHour < 0 Or mvHour > 23 Then
            msResults = _T("時間格式錯誤", "")
            Exit Function
        End If
        If mvMinute < 0 Or mvMinute > 59 Then
            msResults = _T("時間格式錯誤", "")
            Exit Function
        End If
        ' FormatFS with "00" pads single digits, so hour 9 becomes "09".
        pvTime = FormatFS(mvHour, "00") & ":" & FormatFS(mvMinute, "00")
        InputTime = True
ExitProc:
        On Error Resume Next
        Exit Function
ErrHandler:
        ErrorProc("InputTime")
        Resume Next
    End Function

    Private Sub txtShipTimeB4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipTimeB4.TextChanged
    End Sub

    Private Sub txtShipTimeE4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipTimeE4.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        Dim mvTime As Object = ""
        ' Same as the start time, but fills the end-time box.
        If InputTime(mvTime) = True Then
            txtShipTimeE4.Text = mvTime
        Else
            msResults = _T("時間格式錯誤", "")
            frmMsg.ShowMsg(msResults, "", False)
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtShipTimeE4_DoubleClick")
        Resume Next
    End Sub

    Private Sub txtShipTimeE4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShipTimeE4.TextChanged
    End Sub

    Private Sub txtKPType_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKPType.DoubleClick
        On Error GoTo ErrHandler
        Dim msResults As String = ""
        Dim msTemp As String = ""
        Dim mvItem As Object = ""
        Dim mlReturn As Boolean

        ' Offers KPTYPE codes except K and B, with no column titles and no description box.
        vSQL = "Select Code, Dscp FROM xxCODE"
        vSQL = vSQL & " WHERE CodeType = 'KPTYPE'"
        vSQL = vSQL & "   AND Code <> 'K' AND Code <> 'B'"
        mlReturn = frmCombo.PickItem(vSQL, txtKPType.Text, "", "", "")
        If mlReturn = False Then
            Exit Sub
        End If
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("txtKPType_DoubleClick")
        Resume Next
    End Sub

    Private Sub txtKPType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKPType.TextChanged
    End Sub

    Private Sub imgPrevB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPrevB.Click
        On Error GoTo ErrHandler
        Dim mdDate As Date
        Dim msResults As String = ""
        Dim msTemp As String = ""

        '--開始日期---
        Dim msDate As String
        ' Assumes the first eight characters of the start date are its year-and-month part with
        ' separators, so adding "01" gives day one of that month.
        msDate = LeftFS(txtShipDateB.Text, 8) & "01"
        ' Steps back one month from day one; the end date is then day one plus a month minus a
        ' day, the last day of that earlier month.
        mdDate = DateAdd("m", -1, msDate)
        txtShipDateB.Text = FormatFS(mdDate, gCalendar)
        '--結束日期---
        mdDate = DateAdd("m", 1, mdDate)
        mdDate = DateAdd("d", -1, mdDate)
        txtShipDateE.Text = FormatFS(mdDate, gCalendar)
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("imgPrevB_Click")
        Resume Next
    End Sub

    Private Sub imgNextB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgNextB.Click
        On Error GoTo ErrHandler
        Dim msDate As String
        Dim msResults As String = ""
        Dim msTemp As String = ""

        '--開始日期---
        Dim msDateB As String
        ' Same day-one trick as the previous-month button, but stepping forward one month.
        msDateB = LeftFS(txtShipDateB.Text, 8) & "01"
        msDate = DateAdd("m", 1, msDateB)
        txtShipDateB.Text = FormatFS(msDate, gCalendar)
        '--結束日期---
        msDate = DateAdd("m", 1, msDate)
        msDate = DateAdd("d", -1, msDate)
        txtShipDateE.Text = FormatFS(msDate, gCalendar)
ExitProc:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("imgNextB_Click")
        Resume Next
    End Sub

    Private Sub pag1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pag1.Click
    End Sub

End Class
