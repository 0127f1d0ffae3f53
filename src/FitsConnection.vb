''' <summary>
''' The framework's database connection (goFC), over Npgsql for DBType.Postgres.
''' </summary>
Public Class FitsConnection
    Implements IConnection

    Private ReadOnly moConnection As Npgsql.NpgsqlConnection

    Public Sub New(ByVal pDBType As DBType, ByVal psConnectionString As String)
        If pDBType <> DBType.Postgres Then Throw New NotSupportedException("DBType " & pDBType.ToString())
        moConnection = New Npgsql.NpgsqlConnection(psConnectionString)
        moConnection.Open()
    End Sub

    ''' <summary>
    ''' Runs the SQL. A query's rows come back in the record set; for other statements the set is
    ''' empty and piRecAffected holds the number of rows changed.
    ''' </summary>
    Public Function Execute(Optional psSQL As String = "", Optional ByRef piRecAffected As Integer = 0) As IRecordSetBase Implements IConnection.Execute
        Using loCommand As New Npgsql.NpgsqlCommand(psSQL, moConnection), loReader As Npgsql.NpgsqlDataReader = loCommand.ExecuteReader()
            Dim loRS As New FitsRS(loReader)
            loReader.Close()
            piRecAffected = loReader.RecordsAffected
            Return loRS
        End Using
    End Function

    ''' <summary>
    ''' A date, or a date and time, as a literal that the database reads.
    ''' </summary>
    Public Function QuotDate(ByVal pvDate As Object) As String
        Dim ldDate As Date = CDate(pvDate)
        If ldDate.TimeOfDay = TimeSpan.Zero Then Return "'" & Format(ldDate, "yyyy-MM-dd") & "'"
        Return "'" & Format(ldDate, "yyyy-MM-dd HH:mm:ss") & "'"
    End Function
End Class
