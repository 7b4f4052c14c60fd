Imports System.Text

''' <summary>
''' The rows of a query, read at once. Fields are found by position or by name in any case; NULL reads as "".
''' </summary>
Public Class FitsRS
    Implements IRecordSetBase

    ''' <summary>
    ''' mNames and mTypes hold one entry per column, in the reader's column order, so an index from
    ''' IndexOf serves both lists and each row array.
    ''' </summary>
    Private mNames As New List(Of String)
    Private mTypes As New List(Of Type)
    Private mRows As New List(Of Object())
    ''' <summary>
    ''' Row cursor, from -1 (before the first row) to mRows.Count (past the last); it starts at 0,
    ''' so a new recordset stands on its first row, or at EOF when there are no rows.
    ''' </summary>
    Private mPos As Integer
    ''' <summary>
    ''' Set by every Item read and reported by IsNull.
    ''' </summary>
    Private mLastNull As Boolean

    ''' <summary>
    ''' Every row is copied here while the reader is open, because Run disposes the reader as soon
    ''' as this constructor returns; GetValues gives DBNull for NULL fields, and each row gets its
    ''' own array.
    ''' </summary>
    Public Sub New(ByVal rdr As Data.IDataReader)
        For i As Integer = 0 To rdr.FieldCount - 1
            mNames.Add(rdr.GetName(i))
            mTypes.Add(rdr.GetFieldType(i))
        Next
        Do While rdr.Read()
            Dim vRow(rdr.FieldCount - 1) As Object
            rdr.GetValues(vRow)
            mRows.Add(vRow)
        Loop
    End Sub

    Public ReadOnly Property EOF As Boolean Implements IRecordSetBase.EOF
        Get
            Return mPos < 0 OrElse mPos >= mRows.Count
        End Get
    End Property

    Public Function MoveNext() As Boolean Implements IRecordSetBase.MoveNext
        ' The cursor stops at Count: with 2 rows, MoveNext from 1 goes to 2 and returns False, and
        ' further calls stay at 2.
        If mPos < mRows.Count Then mPos += 1
        Return Not EOF
    End Function

    Public Function MovePrevious() As Boolean Implements IRecordSetBase.MovePrevious
        ' The cursor likewise stops at -1, so a later MoveNext lands on row 0 again.
        If mPos >= 0 Then mPos -= 1
        Return Not EOF
    End Function

    Public Function MoveLast() As Boolean Implements IRecordSetBase.MoveLast
        ' On an empty result this sets -1 and MoveFirst sets 0, both EOF, so both return False.
        mPos = mRows.Count - 1
        Return Not EOF
    End Function

    Public Function MoveFirst() As Boolean Implements IRecordSetBase.MoveFirst
        mPos = 0
        Return Not EOF
    End Function

    Public ReadOnly Property FieldCount As Integer Implements IRecordSetBase.FieldCount
        Get
            Return mNames.Count
        End Get
    End Property

    Public ReadOnly Property DataType(ByVal Index As Integer) As FitsDataType Implements IRecordSetBase.DataType
        Get
            ' Types not listed, such as Boolean, Guid, SByte or the unsigned integers, give
            ' Unknown, so WriteToLine never quotes them.
            Select Case Type.GetTypeCode(mTypes(Index))
                Case TypeCode.String, TypeCode.Char
                    Return FitsDataType.Text
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return FitsDataType.Numeric
                Case TypeCode.DateTime
                    Return FitsDataType.DateTime
                Case Else
                    Return FitsDataType.Unknown
            End Select
        End Get
    End Property

    ''' <summary>The field's position, whatever the case of its name; -1 where there is none.</summary>
    Public ReadOnly Property IndexOf(ByVal psFieldName As String) As Integer Implements IRecordSetBase.IndexOf
        Get
            ' FindIndex gives the first match, so of two columns with the same name only the first
            ' can be reached by name.
            Return mNames.FindIndex(Function(s) String.Equals(s, psFieldName, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As String Implements IRecordSetBase.Item
        Get
            ' Reads the current row; at EOF the cursor is -1 or Count, and indexing mRows throws
            ' ArgumentOutOfRangeException.
            Dim v As Object = mRows(mPos)(Index)
            mLastNull = IsDBNull(v)
            If mLastNull Then Return ""
            ' A date at exactly midnight prints as yyyy/MM/dd only; any other time adds HH:mm:ss.
            If TypeOf v Is Date Then Return Format(v, If(CDate(v).TimeOfDay.Ticks = 0, "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss"))
            ' The invariant culture keeps a point as the decimal mark and adds no group
            ' separators, so 1234.5 gives "1234.5" on any machine.
            Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal FieldName As String) As String Implements IRecordSetBase.Item
        Get
            Dim i As Integer = IndexOf(FieldName)
            If i < 0 Then Throw New IndexOutOfRangeException("No field " & FieldName)
            Return Item(i)
        End Get
    End Property

    ''' <summary>True when the last field read through Item was NULL.</summary>
    Public ReadOnly Property IsNull As Boolean Implements IRecordSetBase.IsNull
        Get
            Return mLastNull
        End Get
    End Property

    ''' <summary>The fields of the current row; pbQuot puts text fields in double quotes, doubling those inside.</summary>
    Public Function WriteToLine(Optional ByVal pbQuot As Boolean = True, Optional ByVal psSeparator As String = ",") As String Implements IRecordSetBase.WriteToLine
        ' The fields come from the current row; a NULL text field still gets quotes, as "". A text
        ' value a"b becomes "a""b", while other fields are never quoted, even when they hold the
        ' separator.
        Dim sFields(FieldCount - 1) As String
        For i As Integer = 0 To FieldCount - 1
            sFields(i) = Item(i)
            If pbQuot AndAlso DataType(i) = FitsDataType.Text Then sFields(i) = """" & Replace(sFields(i), """", """""") & """"
        Next
        Return String.Join(psSeparator, sFields)
    End Function

    Public Function WriteToFile(ByVal psFileName As String, _
                                Optional ByVal psTableName As String = "", _
                                Optional ByVal pbAppend As Boolean = False, _
                                Optional ByVal pbQuot As Boolean = True, _
                                Optional ByVal psSeparator As String = ",") As Boolean Implements IRecordSetBase.WriteToFile
        ' A StreamWriter given Encoding.UTF8 writes a byte order mark at the start of a new or
        ' emptied file.
        Return WriteToFile(psFileName, Encoding.UTF8, psTableName, pbAppend, pbQuot, psSeparator)
    End Function

    ''' <summary>
    ''' Writes every row, one a line, from the first; a table name given goes on a line before them.
    ''' </summary>
    Public Function WriteToFile(ByVal psFileName As String, _
                                ByVal pEncoding As System.Text.Encoding, _
                                Optional ByVal psTableName As String = "", _
                                Optional ByVal pbAppend As Boolean = False, _
                                Optional ByVal pbQuot As Boolean = True, _
                                Optional ByVal psSeparator As String = ",") As Boolean Implements IRecordSetBase.WriteToFile
        ' The loop runs mPos itself over every row so that WriteToLine reads each one; the
        ' caller's position is put back afterwards.
        Dim iPos As Integer = mPos
        ' pbAppend False replaces any existing file.
        Using sw As New IO.StreamWriter(psFileName, pbAppend, pEncoding)
            If psTableName <> "" Then sw.WriteLine(psTableName)
            For mPos = 0 To mRows.Count - 1
                sw.WriteLine(WriteToLine(pbQuot, psSeparator))
            Next
        End Using
        mPos = iPos
        ' Failures surface as exceptions, so the result is True whenever the method returns.
        Return True
    End Function

    Public Function WriteToCSV(ByVal psFileName As String, _
                               Optional ByVal psTableName As String = "", _
                               Optional ByVal pbAppend As Boolean = False) As Boolean Implements IRecordSetBase.WriteToCSV
        Return WriteToFile(psFileName, psTableName, pbAppend, True, ",")
    End Function
End Class
