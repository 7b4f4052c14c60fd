' Runs a shift hand-over: initForm loads the shift list into fg0, and clicking a row fills
' txtNewShiftID and txtNewShiftName. An optional cash count per denomination is done through
' CalcCash into txtCashTotal. cmdExec_Click then validates the input, asks for confirmation if
' bills on the operating date already carry that shift, stamps every unassigned bill in OCHECK
' with the shift, logs the result and prints the report through fmAP213.PrintShiftRpt. Three
' parameters read in initForm decide whether a cash count is required, whether queries are limited
' to the current POS and whether a cashier must be chosen. InitPag2 fills the three parallel
' denomination lists, which CalcCash, cmdExec_Click and cmdCashList_Click read by the same index.
Imports ADODB
Imports ADODB.DataTypeEnum

Imports System.IO

Public Class fmAP208
    ''' <summary>
    ''' Version tag shown in lblMsg and written to the log when the form starts.
    ''' </summary>
    Private msVER_ID As String = "U.220929"
    ''' <summary>
    ''' Upper-cased value of the ShiftReportCashCount parameter, or empty when the parameter is
    ''' missing; only "Y" makes the cash count mandatory in cmdExec_Click.
    ''' </summary>
    Dim msShiftReportCashCount As String
    ''' <summary>
    ''' "Y" adds a POSID filter on bmBK3.gPOSID to both OCHECK statements; forced to "N" when the
    ''' parameter is missing or when per-cashier mode is on.
    ''' </summary>
    Dim mvShiftReportByPOSID As String
    ''' <summary>
    ''' Index 0..9 in all three lists is one denomination row: the button's Tag holds the unit
    ''' value, the count box holds how many, and the amount box holds the product.
    ''' </summary>
    Private mlstCmd As New List(Of Button)
    Private mlstCount As New List(Of TextBox)
    ''' <summary>
    ''' Holds only nine boxes (txtAmt..txtAmt8), so index 9 has no amount box; in both denomination
    ''' sets index 9 has Tag 0 or 1, and code reads this list only when Tag &gt; 1.
    ''' </summary>
    Private mlstAmt As New List(Of TextBox)


    ''' <summary>
    ''' Called from the constructor, so parameters are read and the shift grid is loaded once, when
    ''' the form object is created.
    ''' </summary>
    Private Sub initForm()
        On Error GoTo ErrorHandler
        Me.C1SizerLight1.Enabled = False
        ''Get current Application version/time and display it
        Me.Cursor = Cursors.WaitCursor
        bmBase.DoEvents()

        Dim ToolTip1 As New ToolTip()
        ToolTip1.SetToolTip(Me.lblProgID, App.UpdateDate)
        ' Each tick overwrites lblMode with the clock, so the user ID written to lblMode below is
        ' visible only until the first tick.
        Me.Timer1.Interval = 1000 'ms
        Me.Timer1.Enabled = True

        ''initialize caption and format some controls
        Call bmBase.initCaption(Me, False)        'initCaption can take both Form or Control as parameter
        Me.lblDate.Text = Format(Now, gCalendar)
        Me.lblMode.Text = bmBase.gUserID         '操作員
        Me.lblMsg.Text = msVER_ID         '版本
        bmBase.WriteLog(App.EXEName + ": " + msVER_ID)
        Me.Text = ""
        Me.Cursor = Cursors.Default
        bmBase.DoEvents()

        Me.txtOpDate.Text = bmBK3.gOPDate
        ' A failed lookup leaves the cash count off; upper-casing lets "y" match the "Y" test in
        ' cmdExec_Click.
        If Not FitsDB.goFC.GetParamValue("ShiftReportCashCount", msShiftReportCashCount) Then
            msShiftReportCashCount = ""
        Else
            msShiftReportCashCount = UCase(msShiftReportCashCount)
        End If
        '---- 判斷是要分各機台做交班
        If Not FitsDB.goFC.GetParamValue("ShiftReportByPOSID", mvShiftReportByPOSID) Then
            mvShiftReportByPOSID = "N"
        Else
            mvShiftReportByPOSID = UCase(mvShiftReportByPOSID)
        End If
        Dim sTmp As String
        ' Per-cashier mode shows the cashier picker and turns per-POS off, so the parameters never
        ' enable both the POS filter and the cashier filter.
        If Not FitsDB.goFC.GetParamValue("ShiftReportByCasher", sTmp) Then
            sTmp = "N"
        Else
            sTmp = UCase(sTmp)
        End If
        If sTmp = "Y" Then
            Me.cmdCasher.Visible = True
            Me.txtCasher.Visible = True
            mvShiftReportByPOSID = "N"
        Else
            Me.cmdCasher.Visible = False
            Me.txtCasher.Visible = False
        End If
        ' In per-POS mode the current POS ID is appended to the label; otherwise the label is
        ' hidden.
        If mvShiftReportByPOSID = "Y" Then
            Me.lblPOSID.Text = Me.lblPOSID.Text + "" + bmBK3.gPOSID
        Else
            Me.lblPOSID.Visible = False
        End If

        With Me.fg0
            ' Columns 0 and 1 hold ShiftID and ShiftName, which fg0_Click copies into the text
            ' boxes; row 0 is the header, so setting Row to 0 starts with no shift selected.
            GridFunc.FGSetHeader(Me.fg0, _T("^班別|班別|開始時間|結束時間", ""))
            vSQL = "Select ShiftID, ShiftName, TimeB, TimeE"
            vSQL += " FROM SHIFT"
            vSQL += " ORDER BY ShiftID"
            GridFunc.FGLoad(Me.fg0, vSQL)
            Me.fg0.AutoSize(0, 3)
            Me.fg0.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.ListBox
            Me.fg0.Row = 0
        End With
        ' The second tab is hidden, but InitPag2 still sets up its denomination controls, and
        ' cmdExec_Click and cmdCashList_Click read them.
        Me.TabPage.TabPages(1).TabVisible = False
        Call InitPag2()

        ' Restores the receipt-format checkbox from the TM88form value under AP7 and the EXE name;
        ' only "Y" checks it.
        sTmp = GetSetting("AP7", App.EXEName, "TM88form", "")
        If sTmp = "Y" Then
            Me.chkTM88form.Checked = True
        Else
            Me.chkTM88form.Checked = False
        End If


        Me.C1SizerLight1.Enabled = True
        bmBase.SetDispPM(Me)
' Shared exit used by every handler in this form: errors go to ErrorProc with the method name,
' then resume here.
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("initForm")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub lblDate_DoubleClick(sender As Object, e As EventArgs) Handles lblDate.DoubleClick
        On Error GoTo ErrorHandler
        Dim sMsg As String = "", sTemp As String = ""
        ' Opens the log file if it exists; otherwise the missing path is shown in lblMsg.
        If FileExists(gLOGFile) Then
            bmBase.OpenTxtFile(bmBase.gLOGFile)
        Else
            sMsg = _T("沒找到檔案:", "") & gLOGFile
            bmBase.DisplblMsg(Me.lblMsg, sMsg, 0)
        End If
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("lblDate_DoubleClick")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub lblMode_DoubleClick(sender As Object, e As EventArgs) Handles lblMode.DoubleClick
        On Error GoTo ErrorHandler
        Dim sMsg As String = "", sTemp As String = ""
        ' Same as the date label's double-click, but for the error file.
        If FileExists(gERRFile) Then
            bmBase.OpenTxtFile(bmBase.gERRFile)
        Else
            sMsg = _T("沒找到檔案:", "") & gERRFile
            bmBase.DisplblMsg(Me.lblMsg, sMsg, 0)
        End If
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("lblMode_DoubleClick")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub writeFG(ByVal psType As String, ByVal psMessage As String)
        On Error GoTo ErrorHandler
        ' The pair "-","-" clears fg0 down to its header row; any other pair appends a
        ' time-stamped, tab-separated row and also writes it to the log.
        If psType = "-" And psMessage = "-" Then
            Me.fg0.Rows = 1
            Exit Sub
        End If

        Dim sLine As String
        sLine = Format(Now, "yyyy-MM-dd HH:mm:ss") + vbTab + psType + vbTab + psMessage
        Me.fg0.AddItem(sLine)
        WriteLog(psType + ":" + psMessage)

NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("writeFG")
        Resume NextStep
        Resume Next
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        End
    End Sub
    Private Sub fmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim sTime As String = Format(Now, "HH:mm:ss")
        Me.lblMode.Text = sTime
    End Sub

    Private Sub cmdViewLog_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrorHandler
        Dim sPath As String
        sPath = Application.StartupPath
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("cmdViewLog_Click")
        Resume NextStep
        Resume Next
    End Sub

    ''' <summary>
    ''' Replaces the tooltip with the creation time of the running executable, looked up by file
    ''' name in the startup folder.
    ''' </summary>
    Private Sub lblProgID_Click(sender As Object, e As EventArgs) Handles lblProgID.Click
        On Error GoTo ErrorHandler
        Dim sPath As String = Application.StartupPath
        Dim sFile As String = Reflection.Assembly.GetExecutingAssembly.Location
        sFile = System.IO.Path.GetFileName(sFile)
        Dim vFileInfo As IO.FileInfo
        vFileInfo = My.Computer.FileSystem.GetFileInfo(sPath & "\" & sFile)
        Dim ToolTip1 As New ToolTip()
        ToolTip1.SetToolTip(Me.lblProgID, vFileInfo.CreationTime)
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("lblProgID_Click")
        Resume NextStep
        Resume Next
    End Sub

    Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        initForm()
    End Sub

    Private Sub txtOpDate_DoubleClick(sender As Object, e As EventArgs) Handles txtOpDate.DoubleClick
        On Error GoTo ErrorHandler
        Dim sMsg As String = "", sTemp As String = ""
        ' Cancelling the picker leaves the box unchanged; cmdExec_Click and the printouts use
        ' bmBK3.gOPDate rather than this box.
        If frmDate.PickDate("", "") Then
            Me.txtOpDate.Text = frmDate.DatePicked
        Else
            Exit Sub
        End If

NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("txtOpDate_DoubleClick")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub txtOpDate_TextChanged(sender As Object, e As EventArgs) Handles txtOpDate.TextChanged

    End Sub

    Private Sub fg0_Click(sender As Object, e As EventArgs) Handles fg0.Click
        On Error GoTo ErrorHandler
        Dim iRow As Integer, sMsg As String = "", sTemp As String = ""
        ' The clicked row number is shown in lblMsg; only data rows (1 and up) fill the shift ID
        ' and name that cmdExec_Click uses.
        iRow = Me.fg0.Row
        Me.lblMsg.Text = iRow
        If iRow >= 1 Then
            Me.txtNewShiftID.Text = Me.fg0.Item(iRow, 0)
            Me.txtNewShiftName.Text = Me.fg0.Item(iRow, 1)
        End If
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("fg0_Click")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub cmdExec_Click(sender As Object, e As EventArgs) Handles cmdExec.Click
        On Error GoTo ErrorHandler
        Dim rs As FitsRS
        Dim sMsg As String = "", sTemp As String = ""
        Dim sCasherDetail As Object
        Dim vCasherCount As Integer
        ' vNewShiftID is an Object holding the text, so the comparisons and string joins below
        ' convert it implicitly.
        Dim dOpDate As Object = bmBK3.gOPDate
        Dim vNewShiftID As Object = Me.txtNewShiftID.Text
        Dim sNewShiftName As String = Me.txtNewShiftName.Text
        ' Checks run in order: shift, then cashier (only when the picker is visible), then cash
        ' total. Each failure jumps to NextStep, which also restores the button and the cursor.
        If vNewShiftID = "" Then
            sMsg = _T("請輸入作業班別", "")
            frmMsg.ShowMsg(sMsg, "", False)
            GoTo NextStep
        End If
        If Me.txtCasher.Visible Then
            If Me.txtCasher.Text = "" Then
                sMsg = _T("請指定收銀人員", "")
                frmMsg.ShowMsg(sMsg, "", False)
                GoTo NextStep
            End If
        End If

        sCasherDetail = ""
        sMsg = "ShiftReportCashCount:" & msShiftReportCashCount
        bmBase.WriteLog(sMsg)
        If msShiftReportCashCount = "Y" Then
            '---- 點鈔
            If Trim(Me.txtCashTotal.Text) = "" Then
                sMsg = _T("必需先輸入點鈔金額", "")
                frmMsg.ShowMsg(sMsg, "", False)
                GoTo NextStep
            End If
            sCasherDetail = ""
            ' Builds "label#count#amount;" for every row with a positive Tag, even when no count
            ' was entered. For Tag 1 the count is repeated as the amount, because each unit is
            ' worth 1. Example: Tag 100, count 3, amount 300 gives "<label>#3#300;".
            For vCasherCount = 0 To 9
                If ValFS(mlstCmd(vCasherCount).Tag) > 0 Then
                    If ValFS(mlstCmd(vCasherCount).Tag) > 1 Then
                        sCasherDetail = sCasherDetail & mlstCmd(vCasherCount).Text & "#"
                        sCasherDetail = sCasherDetail & mlstCount(vCasherCount).Text & "#"
                        sCasherDetail = sCasherDetail & mlstAmt(vCasherCount).Text & ";"
                    Else
                        sCasherDetail = sCasherDetail & mlstCmd(vCasherCount).Text & "#"
                        sCasherDetail = sCasherDetail & mlstCount(vCasherCount).Text & "#"
                        sCasherDetail = sCasherDetail & mlstCount(vCasherCount).Text & ";"
                    End If
                End If
            Next
            ' The total row ends the detail string, which is saved under AP7/AP208 and passed to
            ' the report; it stays empty when the cash count is off.
            sCasherDetail = sCasherDetail & _T("點鈔金額##", "") & Me.txtCashTotal.Text & ";"
            Call SaveSetting("AP7", "AP208", "CashCount", sCasherDetail)
            Call SaveSetting("AP7", "AP208", "CashTotal", ValFS(Format(Me.txtCashTotal.Text)))

            Dim sKey As String
            ' The log key is the operating date as yyyyMMdd, and the shift ID is part of the entry
            ' name; only the message label depends on the MILK customer setting.
            sKey = FormatFS(dOpDate, "yyyyMMdd")
            If bmBK3.gvCustApp = "MILK" Then
                sMsg = _T("投庫金額: ", "") + Me.txtCashTotal.Text
            Else
                sMsg = _T("點鈔金額: ", "") + Me.txtCashTotal.Text
            End If
            WriteAPLog("ShiftCashCount-" & vNewShiftID _
                       , sKey _
                       , sMsg _
                       , "")
        End If

        ' Counts bills that have a bill time, are dated on the operating date or still have no
        ' date, and already carry this shift, using the same POS and cashier filters; any count
        ' above zero means this shift was already handed over.
        vSQL = "Select Count(*) as CountCheck "
        vSQL += " , Min(CheckNo) as MinCheckNo, Max(CheckNo) as MaxCheckNo "
        vSQL += " From OCHECK "
        vSQL = vSQL & " WHERE ( OPDate is NULL or Opdate = " & FitsDB.goFC.QuotDate(dOpDate) & ")"
        vSQL += "   AND BillTime <> '' "
        vSQL += "   AND ShiftID = " & QuotStr(CStr(vNewShiftID), False)
        If mvShiftReportByPOSID = "Y" Then
            vSQL += "   AND POSID = " & QuotStr(bmBK3.gPOSID, False)
        End If
        If Me.txtCasher.Text <> "" Then
            vSQL += "   AND UserID = " & QuotStr(Me.txtCasher.Text, False)
        End If
        rs = FitsDB.goFC.Execute(vSQL, 0)
        Dim vCount As Object = 0
        If Not rs.EOF Then
            vCount = ValFS(rs.Item("CountCheck") & "")
        End If
        If vCount > 0 Then
            sMsg = Me.txtNewShiftName.Text + _T("已作過交班了", "")
            sMsg = sMsg + vbNewLine + _T("是否要再作一次?", "")
            sMsg = sMsg + vbNewLine + _T("(若是選錯班別就取消)", "")
            If Not frmSure.ShowMsg(sMsg, "", True) Then
                GoTo NextStep
            End If
        End If
        ' Hiding the button during the update blocks a second click; NextStep shows it again on
        ' every exit path.
        cmdExec.Visible = False
        Me.Cursor = Cursors.WaitCursor

        ' Only undated bills with an empty ShiftID get the shift, so a confirmed rerun stamps just
        ' the bills added since the last hand-over. vRecAffected returns the row count, which is
        ' logged and shown.
        vSQL = "UPDATE OCHECK "
        vSQL += " SET ShiftID = " & QuotStr(CStr(vNewShiftID), False)
        vSQL += " , ShiftName = " & QuotStr(sNewShiftName, False)
        vSQL += " WHERE OPDate is NULL "
        vSQL += "   AND BillTime <> '' "
        vSQL += "   AND ShiftID = '' "
        If mvShiftReportByPOSID = "Y" Then
            vSQL += "   AND POSID = " & QuotStr(bmBK3.gPOSID, False)
        End If
        If Me.txtCasher.Text <> "" Then
            vSQL += "   AND UserID = " & QuotStr(Me.txtCasher.Text, False)
        End If
        FitsDB.goFC.Execute(vSQL, vRecAffected)

        sMsg = "營業日:" & dOpDate & ", 設定班別:" & vNewShiftID & ", 交班帳單數:" & vRecAffected
        WriteAPLog(App.EXEName, _T("交班報表作業", ""), sMsg)

        sMsg = _T("班別:", "") & vNewShiftID & ", " & _T("寫入帳單數:", "") & vRecAffected
        bmBase.DisplblMsg(Me.lblMsg, sMsg, 0)

        ' A checked TM88 box passes "Y" as the last argument, otherwise an empty string; the
        ' cashier and the cash detail are passed either way.
        If Me.chkTM88form.Checked Then
            fmAP213.PrintShiftRpt(bmBK3.gOPDate, vNewShiftID, Me.txtCasher.Text, sCasherDetail, "Y")
        Else
            fmAP213.PrintShiftRpt(bmBK3.gOPDate, vNewShiftID, Me.txtCasher.Text, sCasherDetail, "")
        End If

NextStep:
        On Error Resume Next
        Me.cmdExec.Visible = True
        Me.Cursor = Cursors.Default
        Exit Sub
ErrorHandler:
        Call bmBase.ErrorProc("cmdExec_Click")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub InitPag2()
        On Error GoTo ErrorHandler
        Dim iLine As Integer
        Dim sMsg As String = "", sTemp As String = ""
        ' Language "GB" uses six denominations (100 to 1) with set labels and hides rows 6 to 9.
        ' Any other language keeps the designed labels with Tags 2000,1000,500,0,100,50,0,10,5,1,
        ' so rows 3 and 6 get hidden by the loop below.
        If bmBase.LLID = "GB" Then
            Me.cmdCount.Text = bmBase._T("100元張數", "")
            Me.cmdCount1.Text = bmBase._T("50元張數", "")
            Me.cmdCount2.Text = bmBase._T("20元張數", "")
            Me.cmdCount3.Text = bmBase._T("10元張數", "")
            Me.cmdCount4.Text = bmBase._T("5元張數", "")
            Me.cmdCount5.Text = bmBase._T("1元張數", "")

            Me.cmdCount.Tag = 100
            Me.cmdCount1.Tag = 50
            Me.cmdCount2.Tag = 20
            Me.cmdCount3.Tag = 10
            Me.cmdCount4.Tag = 5
            Me.cmdCount5.Tag = 1
            Me.cmdCount6.Tag = 0
            Me.cmdCount7.Tag = 0
            Me.cmdCount8.Tag = 0
            Me.cmdCount9.Tag = 0
            Me.cmdCount6.Visible = False
            Me.cmdCount7.Visible = False
            Me.cmdCount8.Visible = False
            Me.cmdCount9.Visible = False
            Me.txtCount6.Visible = False
            Me.txtCount7.Visible = False
            Me.txtCount8.Visible = False
            Me.txtCount9.Visible = False
            ' txtAmt5 is hidden because row 5 has Tag 1, where the count doubles as the amount and
            ' CalcCash never fills the amount box.
            Me.txtAmt5.Visible = False
            Me.txtAmt6.Visible = False
            Me.txtAmt7.Visible = False
            Me.txtAmt8.Visible = False
        Else
            Me.cmdCount.Tag = 2000
            Me.cmdCount1.Tag = 1000
            Me.cmdCount2.Tag = 500
            Me.cmdCount3.Tag = 0
            Me.cmdCount4.Tag = 100
            Me.cmdCount5.Tag = 50
            Me.cmdCount6.Tag = 0
            Me.cmdCount7.Tag = 10
            Me.cmdCount8.Tag = 5
            Me.cmdCount9.Tag = 1
        End If
        ' The order of these Add calls sets the index used by cmdCountN_Click, CalcCash and both
        ' printouts.
        Me.mlstCmd.Add(Me.cmdCount)
        Me.mlstCmd.Add(Me.cmdCount1)
        Me.mlstCmd.Add(Me.cmdCount2)
        Me.mlstCmd.Add(Me.cmdCount3)
        Me.mlstCmd.Add(Me.cmdCount4)
        Me.mlstCmd.Add(Me.cmdCount5)
        Me.mlstCmd.Add(Me.cmdCount6)
        Me.mlstCmd.Add(Me.cmdCount7)
        Me.mlstCmd.Add(Me.cmdCount8)
        Me.mlstCmd.Add(Me.cmdCount9)


        Me.mlstCount.Add(Me.txtCount)
        Me.mlstCount.Add(Me.txtCount1)
        Me.mlstCount.Add(Me.txtCount2)
        Me.mlstCount.Add(Me.txtCount3)
        Me.mlstCount.Add(Me.txtCount4)
        Me.mlstCount.Add(Me.txtCount5)
        Me.mlstCount.Add(Me.txtCount6)
        Me.mlstCount.Add(Me.txtCount7)
        Me.mlstCount.Add(Me.txtCount8)
        Me.mlstCount.Add(Me.txtCount9)

        Me.mlstAmt.Add(Me.txtAmt)
        Me.mlstAmt.Add(Me.txtAmt1)
        Me.mlstAmt.Add(Me.txtAmt2)
        Me.mlstAmt.Add(Me.txtAmt3)
        Me.mlstAmt.Add(Me.txtAmt4)
        Me.mlstAmt.Add(Me.txtAmt5)
        Me.mlstAmt.Add(Me.txtAmt6)
        Me.mlstAmt.Add(Me.txtAmt7)
        Me.mlstAmt.Add(Me.txtAmt8)

        ' A Tag of 0 hides the row's button and count box; the Count guard skips index 9, which
        ' has no amount box. The lists are only appended to, so these indexes hold only while this
        ' runs once, from initForm.
        For iLine = 0 To 9
            If Me.mlstCmd(iLine).Tag = 0 Then
                Me.mlstCmd(iLine).Visible = False
                Me.mlstCount(iLine).Visible = False
                If iLine < Me.mlstAmt.Count Then
                    Me.mlstAmt(iLine).Visible = False
                End If
            End If

        Next
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("InitPag2")
        Resume NextStep
        Resume Next
    End Sub

    Public Sub CalcCash(ByVal pIndex As Integer)
        On Error GoTo ErrorHandler
        Dim iLine As Integer
        Dim sMsg As String = "", sTemp As String = ""

        Dim dAmt As Decimal
        Dim sInput As String = ""
        ' Cancelling the keypad exits before anything changes.
        If Not frmNumKey.ShowInput(sInput, _T("請輸入點鈔張數", ""), "") Then
            Exit Sub
        End If
        Me.mlstCount(pIndex).Text = sInput
        ' Only rows worth more than 1 get an amount; Tag 1 rows leave the amount box blank.
        If ValFS(Me.mlstCmd(pIndex).Tag) > 1 Then
            dAmt = ValFS(sInput) * ValFS(mlstCmd(pIndex).Tag)
            Me.mlstAmt(pIndex).Text = FormatFS(dAmt, gAmtFmt)
        End If
        '試算總額
        Dim dCashTotal As Decimal = 0
        ' The total is recomputed from all ten count boxes, so earlier entries stay in it, and Tag
        ' 0 rows add nothing. Example: 3 at 100 and 7 at 1 give 307.
        For iLine = 0 To 9
            sInput = ValFS(mlstCount(iLine).Text)
            dCashTotal = dCashTotal + (sInput * ValFS(mlstCmd(iLine).Tag))
        Next
        Me.txtCashTotal.Text = FormatFS(dCashTotal, gAmtFmt)
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("CalcCash")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub cmdCount_Click(sender As Object, e As EventArgs) Handles cmdCount.Click
        ' Each button passes its own position in mlstCmd.
        Call CalcCash(0)
    End Sub
    Private Sub cmdCount1_Click(sender As Object, e As EventArgs) Handles cmdCount1.Click
        Call CalcCash(1)
    End Sub
    Private Sub cmdCount2_Click(sender As Object, e As EventArgs) Handles cmdCount2.Click
        Call CalcCash(2)
    End Sub
    Private Sub cmdCount3_Click(sender As Object, e As EventArgs) Handles cmdCount3.Click
        Call CalcCash(3)
    End Sub
    Private Sub cmdCount4_Click(sender As Object, e As EventArgs) Handles cmdCount4.Click
        Call CalcCash(4)
    End Sub
    Private Sub cmdCount5_Click(sender As Object, e As EventArgs) Handles cmdCount5.Click
        Call CalcCash(5)
    End Sub
    Private Sub cmdCount6_Click(sender As Object, e As EventArgs) Handles cmdCount6.Click
        Call CalcCash(6)
    End Sub
    Private Sub cmdCount7_Click(sender As Object, e As EventArgs) Handles cmdCount7.Click
        Call CalcCash(7)
    End Sub
    Private Sub cmdCount8_Click(sender As Object, e As EventArgs) Handles cmdCount8.Click
        Call CalcCash(8)
    End Sub
    Private Sub cmdCount9_Click(sender As Object, e As EventArgs) Handles cmdCount9.Click
        Call CalcCash(9)
    End Sub

    Private Sub cmdCashList_Click(sender As Object, e As EventArgs) Handles cmdCashList.Click
        On Error GoTo ErrorHandler
        Dim iLine As Integer
        Dim sMsg As String = "", sTemp As String = ""
        Dim sPrinterName As Object
        Dim vsp As frmVSPBlank
        ' Uses the printer stored under AP7/KP/CPrinter only if it is installed; otherwise the
        ' preview keeps its default device.
        sPrinterName = GetSetting("AP7", "KP", "CPrinter", "")
        Dim sLineData As String, sFormat As String, sHeader As String

        vsp = New frmVSPBlank
        If vsp.IsPrinterInstalled(sPrinterName) Then
            vsp.vsp.Device = sPrinterName
        End If

        Me.Cursor = Cursors.WaitCursor
        With vsp.vsp
            ' "#" separates cells and ";" ends a row, the same layout cmdExec_Click uses for the
            ' cash detail.
            .TableSep = "#;"
            .StartDoc()
            .MarginLeft = 350
            .MarginRight = 350
            .LineSpacing = 150
            .SpaceBefore = 90
            .CurrentY = .CurrentY + 200
            .TextAlign = VSPrinter8Lib.TextAlignSettings.Center
            .Paragraph = _T("點鈔表", "")
            .TextAlign = VSPrinter8Lib.TextAlignSettings.Left
            sLineData = _T(" 店別: ", "") & bmBK3.gStoreID
            .Paragraph = sLineData
            vsp.AddFGLine(sLineData)
            sFormat = ">1400#>900#>1100;"
            sHeader = _T("  面 額#數 量 #金 額  ;", "")
            .AddTable(sFormat, "", sHeader)
            vsp.AddFGLine(sHeader)
            For iLine = 0 To 9
                ' Only visible rows (non-zero Tag) are printed; Tag 1 rows repeat the count in the
                ' amount column, as in cmdExec_Click.
                If Me.mlstCount(iLine).Visible Then
                    If ValFS(mlstCmd(iLine).Tag) > 1 Then
                        sLineData = Me.mlstCmd(iLine).Text + "#"
                        sLineData = sLineData + Me.mlstCount(iLine).Text + "#"
                        sLineData = sLineData + Me.mlstAmt(iLine).Text + ";"
                    Else
                        sLineData = Me.mlstCmd(iLine).Text + "#"
                        sLineData = sLineData + Me.mlstCount(iLine).Text + "#"
                        sLineData = sLineData + Me.mlstCount(iLine).Text + ";"
                    End If
                    .AddTable(sFormat, sHeader, sLineData, "", "", True)
                    vsp.AddFGLine(sLineData)

                End If
            Next
            ' The total row uses two columns, the second as wide as the last two columns above.
            sFormat = ">1400#>2000;"
            sLineData = _T("總金額#", "") + Me.txtCashTotal.Text + ";"
            .AddTable(sFormat, sHeader, sLineData, "", "", True)
            vsp.AddFGLine(sLineData)

            .FontSize = 10.0
            .CurrentY = .CurrentY + 350
            .Paragraph = _T("交班: _______   接班: _______", "") + vbNewLine
            .CurrentY = .CurrentY + 100 '加一個空行跳位
            ' The footer shows the operating date with its weekday and the current time.
            .Paragraph = _T("營業日: ", "") + bmBK3.gOPDate + "(" + bmBase.CWeekDay(bmBK3.gOPDate) + ") " + FormatFS(Now(), "HH:mm")
            .EndDoc()
        End With

        ' The print is logged before the preview opens, whether or not the user then prints.
        sMsg = _T("列印點鈔表:", "") & bmBase.gUserID + _T(", 金額:", "") & Me.txtCashTotal.Text
        WriteLog(sMsg)
        WriteAPLog(App.EXEName, _T("列印點鈔表", ""), sMsg)

        Me.Cursor = Cursors.Default
        ' The preview is modal; Dispose at NextStep runs after both a normal finish and an error.
        vsp.ShowDialog()
NextStep:
        On Error Resume Next
        vsp.Dispose()
        Exit Sub
ErrorHandler:
        Call ErrorProc("cmdCashList_Click")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub lblDate_Click(sender As Object, e As EventArgs) Handles lblDate.Click

    End Sub

    ''' <summary>
    ''' The keypad asks for the cashier; cancelling leaves txtCasher as it was.
    ''' </summary>
    Private Sub cmdCasher_Click(sender As Object, e As EventArgs) Handles cmdCasher.Click
        On Error GoTo ErrorHandler
        Dim sInput As String = ""
        ' The current cashier is the keypad default; the value filters both OCHECK statements by
        ' UserID and is passed to the shift report.
        If frmNumKey.ShowInput(sInput, _T("請輸入收銀員代號", ""), Me.txtCasher.Text) Then
            Me.txtCasher.Text = sInput
        End If
NextStep:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        Call ErrorProc("cmdCasher_Click")
        Resume NextStep
        Resume Next
    End Sub

    Private Sub chkTM88form_CheckedChanged(sender As Object, e As EventArgs) Handles chkTM88form.CheckedChanged
        ' Passes the checkbox with an empty second argument; initForm restores the box from the
        ' TM88form setting.
        bmBK3.SetChkSetting(CType(sender, CheckBox), "")
    End Sub
End Class
