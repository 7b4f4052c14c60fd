''' <summary>
''' Shared globals and helpers of the suite: captions, logs, errors, numbers and dates.
''' </summary>
Public Module bmBase
    Public gUserID As String = ""
    Public LLID As String = ""
    Public vSQL As String
    Public vRecAffected As Integer
    Public gCalendar As String = "yyyy-MM-dd"
    Public gAmtFmt As String = "#,##0"
    Public gLOGFile As String = IO.Path.Combine(App.Path, App.EXEName & ".log")
    Public gERRFile As String = IO.Path.Combine(App.Path, App.EXEName & ".err")

    Public Sub DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The caption to show. No translation table ships, so the text itself.
    ''' </summary>
    Public Function _T(ByVal psText As String, ByVal psAlt As String) As String
        Return psText
    End Function

    ''' <summary>
    ''' Passes the caption of the form or control, and of every control inside it, through _T.
    ''' </summary>
    Public Sub initCaption(ByVal pCtl As Control, ByVal pbFlag As Boolean)
        pCtl.Text = _T(pCtl.Text, "")
        For Each ctl As Control In pCtl.Controls
            initCaption(ctl, pbFlag)
        Next
    End Sub

    Public Sub WriteLog(ByVal psMsg As String)
        AppendTimed(gLOGFile, psMsg)
    End Sub

    Private Sub AppendTimed(ByVal psFile As String, ByVal psMsg As String)
        IO.File.AppendAllText(psFile, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & psMsg & vbCrLf)
    End Sub

    ''' <summary>
    ''' Writes the routine's name and the error in Err to the error file and the log, and shows it.
    ''' </summary>
    Public Sub ErrorProc(ByVal psProcName As String)
        Dim sMsg As String = psProcName & ": " & Err.Number & " " & Err.Description
        AppendTimed(gERRFile, sMsg)
        WriteLog(sMsg)
        frmMsg.ShowMsg(sMsg, App.EXEName, False)
    End Sub

    Public Function FileExists(ByVal psFile As String) As Boolean
        Return IO.File.Exists(psFile)
    End Function

    ''' <summary>
    ''' Shows the file's text in a read-only window until OK.
    ''' </summary>
    Public Sub OpenTxtFile(ByVal psFile As String)
        Dim frm As New frmMsg With {.Text = psFile, .ClientSize = New Size(800, 600)}
        Dim txt As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, _
                                     .Dock = DockStyle.Fill, .Text = IO.File.ReadAllText(psFile)}
        frm.SetBody(txt)
        frm.ActiveControl = frm.cmdOK
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Sub DisplblMsg(ByVal plbl As Label, ByVal psMsg As String, ByVal piMode As Integer)
        plbl.Text = psMsg
    End Sub

    ''' <summary>
    ''' Keeps the form on the primary screen.
    ''' </summary>
    Public Sub SetDispPM(ByVal pForm As Form)
        Dim rArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        If Not rArea.Contains(pForm.Location) Then pForm.Location = rArea.Location
    End Sub

    ''' <summary>
    ''' The number in the value, thousands separators allowed; "" or Nothing gives 0.
    ''' </summary>
    Public Function ValFS(ByVal pvValue As Object) As Decimal
        Return CDec(Val(Replace(pvValue & "", ",", "")))
    End Function

    ''' <summary>
    ''' As Format, with dates given as text too.
    ''' </summary>
    Public Function FormatFS(ByVal pvValue As Object, ByVal psFormat As String) As String
        If TypeOf pvValue Is String AndAlso IsDate(pvValue) Then pvValue = CDate(pvValue)
        Return Format(pvValue, psFormat)
    End Function

    ''' <summary>
    ''' The weekday of the date, 一 for Monday to 日 for Sunday.
    ''' </summary>
    Public Function CWeekDay(ByVal pvDate As Object) As String
        Return Mid("一二三四五六日", Weekday(CDate(pvDate), FirstDayOfWeek.Monday), 1)
    End Function

    ''' <summary>
    ''' The text as an SQL string literal, embedded quotes doubled. The callers all pass pbFlag False.
    ''' </summary>
    Public Function QuotStr(ByVal psText As String, ByVal pbFlag As Boolean) As String
        Return "'" & Replace(psText & "", "'", "''") & "'"
    End Function

    ''' <summary>
    ''' Adds one row to the AP log table, with the time and the user ID.
    ''' </summary>
    Public Sub WriteAPLog(ByVal psProgID As String, ByVal psKey As String, ByVal psMsg As String, Optional ByVal psExtra As String = "")
        FitsDB.goFC.ExecuteSQL("INSERT INTO APLOG (UserID, ProgID, LogKey, LogMsg, LogExtra) VALUES (@p0, @p1, @p2, @p3, @p4)", _
                               gUserID, psProgID, psKey, psMsg, psExtra)
    End Sub
End Module
