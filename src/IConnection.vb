''' <summary>
''' Runs an SQL string, returns the rows as IRecordSetBase, and passes back the affected-record
''' count by reference.
''' </summary>
Public Interface IConnection
    Function Execute(Optional psSQL As String = "", Optional ByRef piRecAffected As Integer = 0) As IRecordSetBase
End Interface
