' Defines the cursor-style result that IConnection.Execute returns: it moves through rows, reads
' each field as a String by position or by name, and reports each column's FitsDataType. It can
' also write the rows out to a delimited file or a single line.
Imports System.Text

Public Interface IRecordSetBase

    ReadOnly Property EOF As Boolean
    Function MoveNext() As Boolean
    Function MovePrevious() As Boolean
    Function MoveLast() As Boolean
    Function MoveFirst() As Boolean

    ReadOnly Property FieldCount As Integer
    ReadOnly Property DataType(ByVal Index As Integer) As FitsDataType
    ReadOnly Property IndexOf(ByVal psFieldName As String) As Integer

    ''' <summary>
    ''' Both indexers are Default, so a row reads as rs(0) or rs("SH_CD") and always gives a String,
    ''' whatever DataType reports.
    ''' </summary>
    Default ReadOnly Property Item(ByVal Index As Integer) As String
    Default ReadOnly Property Item(ByVal FieldName As String) As String
    ReadOnly Property IsNull As Boolean

    Function WriteToFile(ByVal psFileName As String, _
                         Optional ByVal psTableName As String = "", _
                         Optional ByVal pbAppend As Boolean = False, _
                         Optional ByVal pbQuot As Boolean = True, _
                         Optional ByVal psSeparator As String = ",") As Boolean

    ''' <summary>
    ''' This overload differs only by the required Encoding in second position, so
    ''' rs.WriteToFile("f", "T") still binds to the overload above.
    ''' </summary>
    Function WriteToFile(ByVal psFileName As String, _
                         ByVal pEncoding As System.Text.Encoding, _
                         Optional ByVal psTableName As String = "", _
                         Optional ByVal pbAppend As Boolean = False, _
                         Optional ByVal pbQuot As Boolean = True, _
                         Optional ByVal psSeparator As String = ",") As Boolean

    Function WriteToLine(Optional ByVal pbQuot As Boolean = True, Optional ByVal psSeparator As String = ",") As String
    ''' <summary>
    ''' Unlike WriteToFile, this takes no quoting or separator arguments.
    ''' </summary>
    Function WriteToCSV(ByVal psFileName As String, _
                        Optional ByVal psTableName As String = "", _
                        Optional ByVal pbAppend As Boolean = False) As Boolean
End Interface
