''' <summary>
''' Execute returns the affected count only through a variable the caller passes as
''' piRecAffected.
''' </summary>
Public Interface IConnection
    ''' <summary>
    ''' Execute
    ''' </summary>
    ''' <param name="psSQL">Default value = "". recommend : select * from AA00001 where SH_CD = 'COR1001'</param>
    ''' <param name="piRecAffected">Default=0: number records afftected</param>
    ''' <returns>A Result object implement IResultSet interface.</returns>
    Function Execute(Optional [psSQL] As String = "", Optional ByRef [piRecAffected] As Integer = 0) As IRecordSetBase
End Interface



''' <summary>
''' An unassigned variable holds 0, which is Text, not Unknown.
''' </summary>
Public Enum FitsDataType
    Text = 0
    Numeric = 1
    DateTime = 2
    Unknown = 3
End Enum
''' <summary>
''' Unknow is 0, so an unassigned DBType reads as Unknow.
''' </summary>
Public Enum DBType
    MSSQL = 1
    Access = 2
    Postgres = 3
    SQLite = 4
    Oracle = 5
    Unknow = 0
End Enum
Public Enum FormMode
    AddNew = 0
    Update = 1
    Delete = 2
    Browse = 3
    Print = 4
    Init = 5
End Enum
