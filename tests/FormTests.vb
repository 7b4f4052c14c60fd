''' <summary>
''' The jobs of fmAP208, each run through the form as a user runs it.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Row 0 of fg0 holds the header, so Rows = 4 is the header plus three shifts, row 2 is the
    ''' second shift, and Row = 0 means no shift is picked yet.
    ''' </summary>
    <Fact>
    Public Sub Start_ListsTheShiftsAndFillsTheScreen()
        Reset()
        Using frm As fmAP208 = NewForm()
            Assert.Equal("班別|班別|開始時間|結束時間", String.Join("|", Enumerable.Range(0, 4).Select(Function(c) frm.fg0(0, c))))
            Assert.Equal(4, frm.fg0.Rows)
            Assert.Equal(0, frm.fg0.Row)
            Assert.Equal("2|中班|15:00|23:00", String.Join("|", Enumerable.Range(0, 4).Select(Function(c) frm.fg0(2, c))))
            Assert.Equal(bmBK3.gOPDate, frm.txtOpDate.Text)
            Assert.Equal("U.220929", frm.lblMsg.Text)
            Assert.Equal("T01", frm.lblMode.Text)
            ' The second tab is hidden through TabVisible, but it still counts among the
            ' TabControl's pages.
            Assert.False(frm.TabPage.TabPages(1).TabVisible)
            Assert.Equal(2, CType(frm.TabPage, TabControl).TabPages.Count)
            ' With no parameters set, closing by cashier and closing by POSID are both off, so
            ' their controls stay hidden.
            Assert.False(frm.txtCasher.Visible)
            Assert.False(frm.lblPOSID.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Start_AppliesTheParameters()
        ' A lower-case "y" is expected to switch an option on just as "Y" does.
        Reset("ShiftReportByPOSID", "y")
        Using frm As fmAP208 = NewForm()
            Assert.Equal("工作站代號:" & bmBK3.gPOSID, frm.lblPOSID.Text)
        End Using
        ' Closing by cashier turns closing by POSID off.
        Reset("ShiftReportByPOSID", "Y", "ShiftReportByCasher", "y")
        Using frm As fmAP208 = NewForm()
            Assert.True(frm.txtCasher.Visible)
            Assert.True(frm.cmdCasher.Visible)
            Assert.False(frm.lblPOSID.Visible)
        End Using
        ' InitGlobals reads OPDate from SYSPARAM and takes the user ID. Reset calls it only on its
        ' first run, so it is called directly here. The Finally block clears the parameters and
        ' calls it again with T01, so later tests see the usual globals.
        Reset("OPDate", "2026/12/01")
        bmBK3.InitGlobals("T02")
        Try
            Assert.Equal("2026/12/01", bmBK3.gOPDate)
            Assert.Equal("T02", bmBase.gUserID)
        Finally
            Reset()
            bmBK3.InitGlobals("T01")
        End Try
    End Sub

    <Fact>
    Public Sub PickShift_ClickedRowFillsTheShiftBoxes()
        Reset()
        Using frm As fmAP208 = NewForm()
            ' ClickRow counts from the first row under the header, so 2 is the second shift, the
            ' same row checked at start.
            ClickRow(frm.fg0, 2)
            Assert.Equal("2", frm.txtNewShiftID.Text)
            Assert.Equal("中班", frm.txtNewShiftName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PickOpDate_OkShowsTheDayAndCancelLeavesIt()
        Reset()
        Using frm As fmAP208 = NewForm()
            ' The answer is armed before the double click because the date dialog keeps the double
            ' click from returning until it closes. Answer's timer then sets the day and presses
            ' OK or Cancel.
            Dim Pick As Action(Of Date, Boolean) = Sub(dDay, bOK)
                                                       Answer(Of frmDate)(Sub(f)
                                                                              f.calDate.SetDate(dDay)
                                                                              If bOK Then f.cmdOK.PerformClick() Else f.cmdCancel.PerformClick()
                                                                          End Sub)
                                                       Raise(frm.txtOpDate, "OnDoubleClick")
                                                   End Sub
            Pick(#12/1/2026#, True)
            Assert.Equal("2026/12/01", frm.txtOpDate.Text)
            ' Cancelling with another day leaves the day picked by the first call.
            Pick(#12/5/2026#, False)
            Assert.Equal("2026/12/01", frm.txtOpDate.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The tab is selected and DoEvents lets it lay out its buttons before the keypad answers are
    ''' armed. Two of the first counted note and three of the fourth give 2 × 1,000 = 2,000 and 3 ×
    ''' 100 = 300, as the next test checks.
    ''' </summary>
    Private Sub Count(ByVal frm As fmAP208)
        frm.TabPage.SelectedTab = frm.pag2
        Application.DoEvents()
        AnswerKeypad("2")
        frm.cmdCount1.PerformClick()
        AnswerKeypad("3")
        frm.cmdCount4.PerformClick()
    End Sub

    <Fact>
    Public Sub CountCash_GivesLineAmountsAndTotal_CancelChangesNothing()
        Reset()
        Using frm As fmAP208 = NewForm()
            Count(frm)
            Assert.Equal("2", frm.txtCount1.Text)
            Assert.Equal("2,000", frm.txtAmt1.Text)
            Assert.Equal("300", frm.txtAmt4.Text)
            Assert.Equal("2,300", frm.txtCashTotal.Text)
            ' Cancelling the keypad leaves txtCount empty, and the total stays at 2,300.
            AnswerKeypad("5", False)
            frm.cmdCount.PerformClick()
            Assert.Equal("", frm.txtCount.Text)
            Assert.Equal("2,300", frm.txtCashTotal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CountCash_DenominationsFollowLLID()
        Reset()
        ' LLID is a shared global, so it is set back to empty after the loop to keep the other
        ' tests on the default notes.
        For Each sLLID As String In {"", "GB"}
            bmBase.LLID = sLLID
            Using frm As fmAP208 = NewForm()
                frm.TabPage.SelectedTab = frm.pag2
                Application.DoEvents()
                ' Visible counting buttons, taken top to bottom, give the notes the tab offers.
                Dim sShown As String = String.Join(",", frm.pag2.Controls.OfType(Of Button).Where(Function(b) b.Name Like "cmdCount*" AndAlso b.Visible) _
                                                   .OrderBy(Function(b) b.Top).Select(Function(b) b.Text))
                Assert.Equal(If(sLLID = "GB", "100元張數,50元張數,20元張數,10元張數,5元張數,1元張數", _
                                "2000元,1000元,500元,100元,50元,10元,5元,1元"), sShown)
            End Using
        Next
        bmBase.LLID = ""
    End Sub

    <Fact>
    Public Sub PrintCashSheet_ShowsTheSheetAndLogsIt()
        Reset()
        Using frm As fmAP208 = NewForm()
            Count(frm)
            ' The returned function reads the preview text only after the click has returned, that
            ' is, after the answer has closed the preview.
            Dim sPreview As Func(Of String) = AnswerMsg(Of frmVSPBlank)()
            frm.cmdCashList.PerformClick()
            Assert.Contains("店別: 001", sPreview())
            ' Matches takes a regular expression; " +" accepts however many spaces the preview's
            ' column padding puts between name, count and amount.
            Assert.Matches("1000元 +2 +2,000", sPreview())
            Assert.Matches("總金額 +2,300", sPreview())
            Assert.Contains("營業日: " & bmBK3.gOPDate & "(" & bmBase.CWeekDay(bmBK3.gOPDate) & ")", sPreview())
            ' Only the end of the last log line is checked, so whatever comes before the message
            ' on that line does not matter.
            Assert.EndsWith("列印點鈔表:T01, 金額:2,300", IO.File.ReadAllLines(bmBase.gLOGFile).Last())
            Assert.Equal("1", SQL("SELECT Count(*) FROM APLOG WHERE LogKey = '列印點鈔表' AND UserID = 'T01'")(0))
        End Using
    End Sub

    ''' <summary>
    ''' Selects the first tab, picks the shift row, arms the preview answer and runs the close. It
    ''' gives back the report text.
    ''' </summary>
    Private Function Close(ByVal frm As fmAP208, ByVal iRow As Integer) As String
        frm.TabPage.SelectedTab = frm.pag0
        ClickRow(frm.fg0, iRow)
        Dim sPreview As Func(Of String) = AnswerMsg(Of frmVSPBlank)()
        frm.cmdExec.PerformClick()
        Return sPreview()
    End Function

    <Fact>
    Public Sub CloseShift_AssignsOpenBillsLogsAndPrintsTheReport()
        Reset()
        AddOpenBills(4)
        ' X1 carries an OPDate and X2 an empty BillTime. The count of four below expects both to
        ' be left out of the shift.
        SQL("INSERT INTO OCHECK (CheckNo, OPDate, BillTime) VALUES ('X1', '2026-01-01', '10:00'), ('X2', NULL, '')")
        Using frm As fmAP208 = NewForm()
            Dim sReport As String = Close(frm, 1)
            Assert.Equal("4", SQL("SELECT Count(*) FROM OCHECK WHERE ShiftID = '1' AND ShiftName = '早班'")(0))
            Assert.Equal("班別:1, 寫入帳單數:4", frm.lblMsg.Text)
            Assert.Equal("1", SQL("SELECT Count(*) FROM APLOG WHERE LogKey = '交班報表作業' AND LogMsg LIKE '%交班帳單數:4'")(0))
            Assert.Contains("班別: 1 早班", sReport)
            Assert.Contains("帳單數: 4", sReport)
            ' AddOpenBills numbers each CheckNo as user, "-A" and i, so four bills for U1 run from
            ' U1-A1 to U1-A4.
            Assert.Contains("起始單號: U1-A1", sReport)
            Assert.Contains("結束單號: U1-A4", sReport)
        End Using
    End Sub

    <Fact>
    Public Sub CloseShift_RequiresShiftCashierAndCount()
        ' Each answer stops its timer after one dialog, so every expected message needs a fresh
        ' AnswerMsg before its click.
        Reset("ShiftReportByCasher", "Y")
        Using frm As fmAP208 = NewForm()
            Dim sMsg As Func(Of String) = AnswerMsg(Of frmMsg)()
            frm.cmdExec.PerformClick()
            Assert.Equal("請輸入作業班別", sMsg())
            ClickRow(frm.fg0, 1)
            sMsg = AnswerMsg(Of frmMsg)()
            frm.cmdExec.PerformClick()
            Assert.Equal("請指定收銀人員", sMsg())
        End Using
        ' Reset clears the earlier parameters, so only the cash count is required here.
        Reset("ShiftReportCashCount", "y")
        Using frm As fmAP208 = NewForm()
            ClickRow(frm.fg0, 1)
            Dim sMsg As Func(Of String) = AnswerMsg(Of frmMsg)()
            frm.cmdExec.PerformClick()
            Assert.Equal("必需先輸入點鈔金額", sMsg())
        End Using
    End Sub

    <Fact>
    Public Sub CloseShift_WithCountSavesItAndReportsTheDetail()
        Reset("ShiftReportCashCount", "Y")
        Using frm As fmAP208 = NewForm()
            Count(frm)
            Dim sReport As String = Close(frm, 1)
            ' The saved total has no separators. The count lines are stored as cells split by #
            ' and rows ended by ;, e.g. "1000元#2#2,000;".
            Assert.Equal("2300", GetSetting("AP7", "AP208", "CashTotal"))
            Assert.Contains("1000元#2#2,000;", GetSetting("AP7", "AP208", "CashCount"))
            Assert.EndsWith("點鈔金額##2,300;", GetSetting("AP7", "AP208", "CashCount"))
            ' The row's LogKey is the date from Today, not the operating date.
            Assert.Equal("點鈔金額: 2,300", SQL("SELECT LogMsg FROM APLOG WHERE ProgID = 'ShiftCashCount-1' AND LogKey = @p0", Format(Today, "yyyyMMdd"))(0))
            Assert.Matches("100元 +3 +300", sReport)
        End Using
    End Sub

    <Fact>
    Public Sub CloseShift_AgainAsksAndNoLeavesTheBills()
        Reset()
        AddOpenBills(2)
        Using frm As fmAP208 = NewForm()
            Close(frm, 1)
            ' After shift 1 is closed, a new bill for U2 is added. Answering No (Cancel) to the
            ' question must leave its ShiftID empty, which is how the record set gives a null, and
            ' keep cmdExec visible.
            AddOpenBills(1, "U2")
            ClickRow(frm.fg0, 1)
            Dim sQuestion As Func(Of String) = AnswerMsg(Of frmSure)(False)
            frm.cmdExec.PerformClick()
            Assert.StartsWith("早班已作過交班了", sQuestion())
            Assert.Equal("", SQL("SELECT ShiftID FROM OCHECK WHERE UserID = 'U2'")(0))
            Assert.True(frm.cmdExec.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CloseShift_ByCashierTakesOnlyTheirBills()
        Reset("ShiftReportByCasher", "Y")
        AddOpenBills(2, "7")
        AddOpenBills(3, "U1")
        Using frm As fmAP208 = NewForm()
            ' The keys C and 7 leave 7 in txtCasher. A cancelled second entry keeps it.
            AnswerKeypad("C7")
            frm.cmdCasher.PerformClick()
            Assert.Equal("7", frm.txtCasher.Text)
            AnswerKeypad("9", False)
            frm.cmdCasher.PerformClick()
            Assert.Equal("7", frm.txtCasher.Text)
            ' Closing shift 2 for cashier 7 takes only that user's two bills, not the three of U1.
            Assert.Contains("收銀員: 7", Close(frm, 2))
            Assert.Equal("2", SQL("SELECT Count(*) FROM OCHECK WHERE ShiftID = '2'")(0))
        End Using
    End Sub

    <Fact>
    Public Sub TM88Box_IsSavedAndRestoredAndNarrowsTheReport()
        Reset()
        ' Changing the box is expected to write Y or N at once. With it checked the title starts
        ' within 20 characters, and unchecked past 40. The second form reads the setting back. The
        ' loop ends on False, so "N" is left saved.
        For Each bChecked As Boolean In {True, False}
            Using frm As fmAP208 = NewForm()
                frm.chkTM88form.Checked = bChecked
                Assert.Equal(If(bChecked, "Y", "N"), GetSetting("AP7", "AP208", "TM88form"))
                Dim iTitle As Integer = Close(frm, 3).Split(vbCrLf)(0).IndexOf("交班報表")
                Assert.True(If(bChecked, iTitle < 20, iTitle > 40), "title at " & iTitle)
            End Using
            Using frm As fmAP208 = NewForm()
                Assert.Equal(bChecked, frm.chkTM88form.Checked)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub LogFile_DoubleClickOpensItOrSaysItIsMissing()
        Reset()
        Using frm As fmAP208 = NewForm()
            ' With the log file missing, the message goes to lblMsg and no dialog opens. After
            ' WriteLog creates the file, the same double click shows its text in a frmMsg window.
            IO.File.Delete(bmBase.gLOGFile)
            Raise(frm.lblDate, "OnDoubleClick")
            Assert.Equal("沒找到檔案:" & bmBase.gLOGFile, frm.lblMsg.Text)
            bmBase.WriteLog("a line")
            Dim sText As Func(Of String) = AnswerMsg(Of frmMsg)()
            Raise(frm.lblDate, "OnDoubleClick")
            Assert.EndsWith(" a line" & vbCrLf, sText())
        End Using
    End Sub

    <Fact>
    Public Sub Clock_TicksInLblMode()
        Reset()
        Using frm As fmAP208 = NewForm()
            ' DoEvents is looped for 1.5 seconds so the form's clock timer, which ticks only
            ' through the message loop, can fire at least once.
            Dim dEnd As Date = Now.AddSeconds(1.5)
            Do While Now < dEnd
                Application.DoEvents()
            Loop
            Assert.Matches("^\d\d:\d\d:\d\d$", frm.lblMode.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Error_InAHandlerGoesToTheErrorFileAndIsShown()
        Reset()
        Using frm As fmAP208 = NewForm()
            ' Renaming OCHECK makes the close handler's query fail. The Finally block renames it
            ' back so later Reset calls find the table.
            SQL("ALTER TABLE OCHECK RENAME TO OCHECK_OFF")
            Try
                ClickRow(frm.fg0, 1)
                Dim sMsg As Func(Of String) = AnswerMsg(Of frmMsg)()
                frm.cmdExec.PerformClick()
                Assert.StartsWith("cmdExec_Click:", sMsg())
                ' Substring(20) skips the first 20 characters of the error file's last line, where
                ' the handler's name is not expected.
                Assert.StartsWith("cmdExec_Click:", IO.File.ReadAllLines(bmBase.gERRFile).Last().Substring(20))
                Assert.True(frm.cmdExec.Visible)
            Finally
                SQL("ALTER TABLE OCHECK_OFF RENAME TO OCHECK")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Resize_KeepsControlsInProportion()
        Reset()
        Using frm As fmAP208 = NewForm()
            Dim iLeft As Integer = frm.cmdExec.Left, iWidth As Integer = frm.fg0.Width
            ' Widening the form by half should scale positions and widths by about 1.5. Example: a
            ' left of 100 lands near 150. The 1.4 to 1.6 range allows for CInt rounding and for
            ' the borders, which make the client width grow by a slightly different ratio.
            frm.Width = frm.Width * 3 \ 2
            Application.DoEvents()
            Assert.InRange(frm.cmdExec.Left, iLeft * 1.4, iLeft * 1.6)
            Assert.InRange(frm.fg0.Width, iWidth * 1.4, iWidth * 1.6)
        End Using
    End Sub
End Class
