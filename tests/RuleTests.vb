''' <summary>
''' The rules the jobs rest on: the data layer and the shared helpers.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub RecordSet_FieldsInAnyCase_Null_TypesAndMoves()
        Reset()
        ' The two rows come back ordered by the first column. The first row has a null Note and a
        ' null Day. Field names match in any case, and a null reads as "".
        Dim rs As IRecordSetBase = FitsDB.goFC.Execute("SELECT 1 AS CountCheck, NULL::text AS Note, 'x' AS Name, DATE '2026-12-16' AS Day UNION ALL SELECT 2, 'n', 'y', NULL ORDER BY 1")
        Assert.Equal(4, rs.FieldCount)
        Assert.Equal("1", rs("countcheck"))
        Assert.Equal(2, rs.IndexOf("NAME"))
        Assert.Equal(-1, rs.IndexOf("Missing"))
        Assert.Equal("", rs("Note"))
        ' IsNull reports on the last field read: true after Note, false after column 2.
        Assert.True(rs.IsNull)
        Assert.Equal("x", rs(2))
        Assert.False(rs.IsNull)
        Assert.Equal("2026/12/16", rs("Day"))
        Assert.Equal({FitsDataType.Numeric, FitsDataType.Text, FitsDataType.DateTime}, {rs.DataType(0), rs.DataType(1), rs.DataType(3)})
        Assert.True(rs.MoveNext())
        Assert.Equal("2", rs(0))
        ' Moving past the last row returns False and sets EOF. MovePrevious from there returns to
        ' row 2, while MovePrevious from the first row returns False.
        Assert.False(rs.MoveNext())
        Assert.True(rs.EOF)
        Assert.True(rs.MovePrevious())
        Assert.Equal("y", rs("Name"))
        Assert.True(rs.MoveFirst())
        Assert.False(rs.MovePrevious())
        Assert.True(rs.MoveLast())
        Assert.Equal("2", rs(0))
        ' An unknown name gives -1 from IndexOf but throws when used as an index.
        Assert.Throws(Of IndexOutOfRangeException)(Function() rs("Missing"))
    End Sub

    <Fact>
    Public Sub Execute_GivesTheAffectedCount_AndQuotStrKeepsQuotes()
        Reset()
        AddOpenBills(3)
        Dim iAffected As Integer = -1
        ' iAffected is passed by reference and comes back as 3. An UPDATE gives an empty record
        ' set. QuotStr with False keeps both apostrophes in the stored name.
        Dim rs As IRecordSetBase = FitsDB.goFC.Execute("UPDATE OCHECK SET ShiftName = " & QuotStr("O'Brien's", False), iAffected)
        Assert.Equal(3, iAffected)
        Assert.True(rs.EOF)
        Assert.Equal("O'Brien's", FitsDB.goFC.Execute("SELECT DISTINCT ShiftName FROM OCHECK")(0))
    End Sub

    <Fact>
    Public Sub GetParamValue_MissingLeavesTheValue()
        Reset("ShiftReportByCasher", "Y")
        Dim sValue As String = "kept"
        ' A missing parameter returns False and leaves the by-reference value as it was.
        Assert.False(FitsDB.goFC.GetParamValue("NoSuchParam", sValue))
        Assert.Equal("kept", sValue)
        Assert.True(FitsDB.goFC.GetParamValue("ShiftReportByCasher", sValue))
        Assert.Equal("Y", sValue)
    End Sub

    <Fact>
    Public Sub WriteToCSV_AndWriteToFile_WriteEveryRow()
        Reset()
        Dim sFile As String = IO.Path.GetTempFileName()
        Dim rs As IRecordSetBase = FitsDB.goFC.Execute("SELECT ShiftID, ShiftName, 8 AS Hours FROM SHIFT WHERE ShiftID < '3' ORDER BY ShiftID")
        ' The record set is on row 2 when written, yet both calls write every row, and afterwards
        ' it still stands on row 2.
        rs.MoveNext()
        Assert.True(rs.WriteToCSV(sFile, "SHIFT"))
        Assert.True(rs.WriteToFile(sFile, Text.Encoding.Unicode, "", True, False, "|"))
        ' Take(3) checks the header and the two CSV rows. The later WriteToFile call leaves the
        ' file holding just the two rows split by semicolons.
        Assert.Equal({"SHIFT", """1"",""早班"",8", """2"",""中班"",8"}, IO.File.ReadAllLines(sFile, Text.Encoding.UTF8).Take(3))
        Assert.Equal("2", rs(0))
        Assert.True(rs.WriteToFile(sFile, "", False, True, ";"))
        Assert.Equal({"""1"";""早班"";8", """2"";""中班"";8"}, IO.File.ReadAllLines(sFile))
        IO.File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub Numbers_Dates_AndWeekdays()
        Reset()
        ' ValFS drops thousands separators and gives 0 for an empty string or Nothing.
        Assert.Equal(2300D, ValFS("2,300"))
        Assert.Equal(0D, ValFS(""))
        Assert.Equal(0D, ValFS(Nothing))
        Assert.Equal("20261216", FormatFS("2026/12/16", "yyyyMMdd"))
        Assert.Equal("2,300", FormatFS(2300D, gAmtFmt))
        Assert.Equal("'2026-12-16'", FitsDB.goFC.QuotDate("2026/12/16"))
        ' 2026/12/14 is a Monday and 2026/12/20 a Sunday.
        Assert.Equal("一", CWeekDay("2026/12/14"))
        Assert.Equal("日", CWeekDay("2026/12/20"))
    End Sub
End Class
