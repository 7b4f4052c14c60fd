Imports C1.Win.C1FlexGrid.Classic

''' <summary>
''' Fills the classic grids: the header row, and the rows of a query.
''' </summary>
Public Module GridFunc

    ''' <summary>
    ''' One column for each part of "^a|b|...", with the part as its header; a leading ^ centres the
    ''' column, &lt; sets it left and &gt; right. The grid is left with its header row only.
    ''' </summary>
    Public Sub FGSetHeader(ByVal fg As C1FlexGridClassic, ByVal psHeader As String)
        Dim sCols() As String = Split(psHeader, "|")
        fg.Rows = 1
        fg.Cols = sCols.Length
        For i As Integer = 0 To sCols.Length - 1
            Select Case Left(sCols(i), 1)
                Case "^" : fg.ColAlignment(i) = HorizontalAlignment.Center
                Case ">" : fg.ColAlignment(i) = HorizontalAlignment.Right
                Case "<" : fg.ColAlignment(i) = HorizontalAlignment.Left
            End Select
            fg.Item(0, i) = sCols(i).TrimStart("^"c, "<"c, ">"c)
        Next
    End Sub

    ''' <summary>
    ''' One row after the header for each record of the query.
    ''' </summary>
    Public Sub FGLoad(ByVal fg As C1FlexGridClassic, ByVal psSQL As String)
        Dim rs As IRecordSetBase = FitsDB.goFC.Execute(psSQL)
        fg.Rows = 1
        Do While Not rs.EOF
            fg.AddItem(rs.WriteToLine(False, vbTab))
            rs.MoveNext()
        Loop
    End Sub
End Module
