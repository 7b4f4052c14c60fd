''' <summary>
''' The shift report (交班報表), shown in the print preview.
''' </summary>
Public Module fmAP213

    ''' <summary>
    ''' Store, op date, shift, cashier, the shift's bills (count, first and last CheckNo) and the cash count
    ''' detail ("text#count#amount;" rows); psTM88 "Y" lays it out for the 8cm printer.
    ''' </summary>
    Public Sub PrintShiftRpt(ByVal psOpDate As String, ByVal psShiftID As String, ByVal psCasher As String, _
                             ByVal psCashDetail As String, ByVal psTM88 As String)
        Dim vsp As New frmVSPBlank
        Dim sSQL As String
        Dim rs As FitsRS
        Dim lstLine As New List(Of String)

        ' An aggregate query always gives one row, so rs is read without MoveNext; when the shift
        ' has no bills, BillCount is 0 and both CheckNo fields are NULL, which read as "".
        sSQL = "SELECT Count(*) AS BillCount, Min(CheckNo) AS MinCheckNo, Max(CheckNo) AS MaxCheckNo"
        sSQL += " , (SELECT ShiftName FROM SHIFT WHERE ShiftID = @p1) AS ShiftName FROM OCHECK"
        ' Bills with no OPDate are counted for every date; bills whose BillTime is empty are left
        ' out.
        sSQL += " WHERE (OPDate IS NULL OR OPDate = @p0) AND BillTime <> '' AND ShiftID = @p1"
        If psCasher <> "" Then sSQL += " AND UserID = @p2"
        ' psCasher always goes in as @p2, even when the SQL does not use it; CDate throws on
        ' psOpDate text that is not a date.
        rs = FitsDB.goFC.ExecuteSQL(sSQL, CDate(psOpDate), psShiftID, psCasher)

        lstLine.Add(_T(" 店別: ", "") & bmBK3.gStoreID)
        lstLine.Add(_T("營業日: ", "") & psOpDate & "(" & bmBase.CWeekDay(psOpDate) & ")")
        lstLine.Add(_T("班別: ", "") & psShiftID & " " & rs("ShiftName"))
        If psCasher <> "" Then lstLine.Add(_T("收銀員: ", "") & psCasher)
        lstLine.Add(_T("帳單數: ", "") & rs("BillCount"))
        lstLine.Add(_T("起始單號: ", "") & rs("MinCheckNo"))
        lstLine.Add(_T("結束單號: ", "") & rs("MaxCheckNo"))

        With vsp.vsp
            ' "#" splits cells and ";" ends rows, the same layout that psCashDetail carries and
            ' that AddFGLine splits.
            .TableSep = "#;"
            .StartDoc()
            .MarginLeft = 350
            .MarginRight = 350
            If psTM88 = "Y" Then .PaperWidth = 4535
            .TextAlign = VSPrinter8Lib.TextAlignSettings.Center
            .Paragraph = _T("交班報表", "")
            .TextAlign = VSPrinter8Lib.TextAlignSettings.Left
            For Each sLine As String In lstLine
                .Paragraph = sLine
                ' Each printed line is also added as a row of the form's hidden grid.
                vsp.AddFGLine(sLine)
            Next
            If psCashDetail <> "" Then
                .CurrentY = .CurrentY + 200
                .AddTable(">1400#>900#>1100;", _T("  面 額#數 量 #金 額  ;", ""), psCashDetail)
                vsp.AddFGLine(psCashDetail)
            End If
            .CurrentY = .CurrentY + 200
            .Paragraph = _T("列印時間: ", "") & FormatFS(Now(), "yyyy/MM/dd HH:mm")
            .EndDoc()
        End With
        ' ShowDialog blocks until the preview is closed; only then is the form disposed.
        vsp.ShowDialog()
        vsp.Dispose()
    End Sub
End Module
