''' <summary>
''' Unknow is 0, the default enum value, so an unset DBType reads as Unknow.
''' </summary>
Public Enum DBType
    ''' <summary>
    ''' SQL Server Database
    ''' </summary>
    MSSQL = 1
    ''' <summary>
    ''' Microsoft Access Database
    ''' </summary>
    Access = 2
    ''' <summary>
    ''' Postgres Database
    ''' </summary>
    Postgres = 3
    ''' <summary>
    ''' SQLite Database
    ''' </summary>
    SQLite = 4
    ''' <summary>
    ''' Oracle database
    ''' </summary>
    Oracle = 5
    ''' <summary>
    ''' Unknow
    ''' </summary>
    Unknow = 0

End Enum
