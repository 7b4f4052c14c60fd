Imports Npgsql

''' <summary>
''' The suite's database: goFC is the open connection.
''' </summary>
Public Module FitsDB
    Public goFC As FitsConnection

    ''' <summary>
    ''' Opens goFC on the database that the setting AP7/DB/ConnStr names, by default the one on this machine.
    ''' </summary>
    Public Sub OpenDB()
        goFC = New FitsConnection(GetSetting("AP7", "DB", "ConnStr", "Host=localhost;Database=ap7;Username=ap7;Password=ap7"))
    End Sub
End Module

Public Class FitsConnection
    Implements IConnection

    Private mConn As NpgsqlConnection

    Public Sub New(ByVal psConnStr As String)
        mConn = New NpgsqlConnection(psConnStr)
        mConn.Open()
    End Sub

    ''' <summary>
    ''' A query gives its rows; any other statement gives no rows and its affected count through piRecAffected.
    ''' </summary>
    Public Function Execute(Optional psSQL As String = "", Optional ByRef piRecAffected As Integer = 0) As IRecordSetBase Implements IConnection.Execute
        Return Run(psSQL, piRecAffected, New Object() {})
    End Function

    ''' <summary>
    ''' As Execute, with the values given for @p0, @p1, ... in the SQL.
    ''' </summary>
    Public Function ExecuteSQL(ByVal psSQL As String, ByVal ParamArray pvParams() As Object) As FitsRS
        Return Run(psSQL, 0, pvParams)
    End Function

    Private Function Run(ByVal psSQL As String, ByRef piRecAffected As Integer, ByVal pvParams() As Object) As FitsRS
        Using cmd As New NpgsqlCommand(psSQL, mConn)
            For i As Integer = 0 To pvParams.Length - 1
                cmd.Parameters.AddWithValue("p" & i, pvParams(i))
            Next
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                Dim rs As New FitsRS(rdr)
                piRecAffected = rdr.RecordsAffected
                Return rs
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The value of the parameter; False, with psValue untouched, where there is none.
    ''' </summary>
    Public Function GetParamValue(ByVal psName As String, ByRef psValue As String) As Boolean
        Dim rs As FitsRS = ExecuteSQL("SELECT ParamValue FROM SYSPARAM WHERE ParamName = @p0", psName)
        If rs.EOF Then Return False
        psValue = rs(0)
        Return True
    End Function

    ''' <summary>
    ''' The date, given as a date or as text such as 2026/12/16, as an SQL date literal.
    ''' </summary>
    Public Function QuotDate(ByVal pvDate As Object) As String
        Return "'" & FormatFS(pvDate, "yyyy-MM-dd") & "'"
    End Function
End Class
