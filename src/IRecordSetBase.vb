''' <summary>
''' Describes a navigable set of query results, such as the one IConnection.Execute returns. The
''' Move functions position the set on a row and report success as a Boolean, while EOF signals that
''' navigation has passed the last row. The two default indexers return field values as String, by
''' column position or by name. FieldCount, IndexOf and DataType describe the columns, classing each
''' with FitsDataType. The export members write results to a file or to a single text line, and by
''' default quote values and separate them with commas.
''' </summary>
Public Interface IRecordSetBase

#Region "Properties"

    Default ReadOnly Property Item(ByVal Index As Integer) As String
    Default ReadOnly Property Item(ByVal FieldName As String) As String
    ReadOnly Property EOF() As Boolean

    Function MoveNext() As Boolean
    Function MovePrevious() As Boolean
    Function MoveLast() As Boolean
    Function MoveFirst() As Boolean

    ReadOnly Property FieldCount() As Integer
    ReadOnly Property DataType(Index As Integer) As FitsDataType
    ReadOnly Property IndexOf(psFieldName As String) As Integer
    ReadOnly Property IsNull() As Boolean

#End Region

#Region "Methods"
    Function WriteToFile(psFileName As String,
                             Optional psTableName As String = "",
                             Optional pbAppend As Boolean = False,
                             Optional pbQuot As Boolean = True,
                             Optional psSeparator As String = ",") As Boolean
    Function WriteToFile(psFileName As String,
                             ByVal pEncoding As System.Text.Encoding,
                             Optional psTableName As String = "",
                             Optional pbAppend As Boolean = False,
                             Optional pbQuot As Boolean = True,
                             Optional psSeparator As String = ",") As Boolean
    Function WriteToLine(Optional pbQuot As Boolean = True,
                             Optional psSeparator As String = ",") As String
    Function WriteToCSV(psFileName As String,
                             Optional psTableName As String = "",
                             Optional pbAppend As Boolean = False) As Boolean
#End Region
End Interface
