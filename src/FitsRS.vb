''' <summary>
''' A query's record set, read whole. Values come back as String, a database null as Nothing, and
''' fields are found by name in any case.
''' </summary>
Public Class FitsRS
    Implements IRecordSetBase

    ''' <summary>
    ''' Field names in the reader's order. FieldCount counts them and IndexOf searches them, so a
    ''' position here is the index that Item and DataType use.
    ''' </summary>
    Private ReadOnly msNames As New List(Of String)
    Private ReadOnly moTypes As New List(Of Type)
    ''' <summary>
    ''' Every row is read in full at construction, one String array per record, so the reader is not
    ''' needed afterwards and Execute can close it right away.
    ''' </summary>
    Private ReadOnly moRows As New List(Of String())
    ''' <summary>
    ''' The cursor starts at 0, so the first record is current without MoveFirst. It equals
    ''' moRows.Count at EOF, and on an empty set both hold at once.
    ''' </summary>
    Private miRow As Integer

    Public Sub New(ByVal pReader As IDataReader)
        For i As Integer = 0 To pReader.FieldCount - 1
            msNames.Add(pReader.GetName(i))
            moTypes.Add(pReader.GetFieldType(i))
        Next
        While pReader.Read()
            Dim lsValues(pReader.FieldCount - 1) As String
            For i As Integer = 0 To pReader.FieldCount - 1
                lsValues(i) = ToText(pReader.GetValue(i))
            Next
            moRows.Add(lsValues)
        End While
    End Sub

    Private Shared Function ToText(ByVal pvValue As Object) As String
        If IsDBNull(pvValue) Then Return Nothing
        If TypeOf pvValue Is Date Then
            ' A time of exactly midnight is dropped, so a date-only column and a midnight
            ' timestamp read alike.
            If CDate(pvValue).TimeOfDay = TimeSpan.Zero Then Return Format(pvValue, "yyyy/MM/dd")
            Return Format(pvValue, "yyyy/MM/dd HH:mm:ss")
        End If
        ' The invariant culture keeps numbers independent of the machine's settings: 1.5 comes
        ' back as "1.5", never with a decimal comma.
        Return Convert.ToString(pvValue, Globalization.CultureInfo.InvariantCulture)
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Integer) As String Implements IRecordSetBase.Item
        Get
            ' Read only while EOF is False: at EOF miRow equals the row count and the list lookup
            ' throws.
            Return moRows(miRow)(Index)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal FieldName As String) As String Implements IRecordSetBase.Item
        Get
            ' An unknown name makes IndexOf return -1, and indexing the array with -1 throws.
            Return moRows(miRow)(IndexOf(FieldName))
        End Get
    End Property

    Public ReadOnly Property EOF As Boolean Implements IRecordSetBase.EOF
        Get
            Return miRow >= moRows.Count
        End Get
    End Property

    Public Function MoveNext() As Boolean Implements IRecordSetBase.MoveNext
        ' The cursor never passes the row count, so repeated calls at EOF stay there. The result
        ' is True only when a record is current.
        If miRow < moRows.Count Then miRow += 1
        Return Not EOF
    End Function

    Public Function MovePrevious() As Boolean Implements IRecordSetBase.MovePrevious
        ' From EOF this steps back onto the last record. At the first record it stays put and
        ' returns False.
        If miRow = 0 Then Return False
        miRow -= 1
        Return True
    End Function

    Public Function MoveLast() As Boolean Implements IRecordSetBase.MoveLast
        ' On an empty set this leaves miRow at 0, which is also the row count, so EOF stays True
        ' and the result is False.
        miRow = Math.Max(moRows.Count - 1, 0)
        Return moRows.Count > 0
    End Function

    Public Function MoveFirst() As Boolean Implements IRecordSetBase.MoveFirst
        miRow = 0
        Return moRows.Count > 0
    End Function

    Public ReadOnly Property FieldCount As Integer Implements IRecordSetBase.FieldCount
        Get
            Return msNames.Count
        End Get
    End Property

    Public ReadOnly Property DataType(Index As Integer) As FitsDataType Implements IRecordSetBase.DataType
        Get
            ' TypeCode numbers the numeric types consecutively from SByte through Decimal, so this
            ' range covers every integer size plus Single, Double and Decimal. Boolean and
            ' non-primitive types such as Guid fall to Unknown.
            Select Case Type.GetTypeCode(moTypes(Index))
                Case TypeCode.String, TypeCode.Char
                    Return FitsDataType.Text
                Case TypeCode.SByte To TypeCode.Decimal
                    Return FitsDataType.Numeric
                Case TypeCode.DateTime
                    Return FitsDataType.DateTime
                Case Else
                    Return FitsDataType.Unknown
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The field's position, whatever the case of its name; -1 when there is no such field.
    ''' </summary>
    Public ReadOnly Property IndexOf(psFieldName As String) As Integer Implements IRecordSetBase.IndexOf
        Get
            ' FindIndex returns the first match, so with two fields named alike only the first is
            ' reachable by name.
            Return msNames.FindIndex(Function(lsName) String.Equals(lsName, psFieldName, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property

    ''' <summary>
    ''' True when the set holds no record.
    ''' </summary>
    Public ReadOnly Property IsNull As Boolean Implements IRecordSetBase.IsNull
        Get
            Return moRows.Count = 0
        End Get
    End Property

    Public Function WriteToFile(psFileName As String,
                                Optional psTableName As String = "",
                                Optional pbAppend As Boolean = False,
                                Optional pbQuot As Boolean = True,
                                Optional psSeparator As String = ",") As Boolean Implements IRecordSetBase.WriteToFile
        Return WriteToFile(psFileName, System.Text.Encoding.Default, psTableName, pbAppend, pbQuot, psSeparator)
    End Function

    ''' <summary>
    ''' Writes every record as WriteToLine does, after the table's name on a line of its own when
    ''' one is given. False when the file cannot be written.
    ''' </summary>
    Public Function WriteToFile(psFileName As String,
                                ByVal pEncoding As System.Text.Encoding,
                                Optional psTableName As String = "",
                                Optional pbAppend As Boolean = False,
                                Optional pbQuot As Boolean = True,
                                Optional psSeparator As String = ",") As Boolean Implements IRecordSetBase.WriteToFile
        ' Only IOException becomes False; any other exception passes to the caller.
        Try
            Using loWriter As New System.IO.StreamWriter(psFileName, pbAppend, pEncoding)
                If psTableName <> "" Then loWriter.WriteLine(psTableName)
                ' Writing moves the shared cursor: it starts from the first record and leaves the
                ' set at EOF, so a caller that reads afterwards must call MoveFirst.
                MoveFirst()
                While EOF = False
                    loWriter.WriteLine(WriteToLine(pbQuot, psSeparator))
                    MoveNext()
                End While
            End Using
            Return True
        Catch ex As System.IO.IOException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The current record's values joined by psSeparator, each in double quotes when pbQuot.
    ''' </summary>
    Public Function WriteToLine(Optional pbQuot As Boolean = True,
                                Optional psSeparator As String = ",") As String Implements IRecordSetBase.WriteToLine
        ' With no fields the array is empty and the line is "". Appending "" turns a database null
        ' into an empty value.
        Dim lsValues(FieldCount - 1) As String
        For i As Integer = 0 To FieldCount - 1
            lsValues(i) = Item(i) & ""
            ' Inner quotes are doubled: ab"c becomes "ab""c".
            If pbQuot Then lsValues(i) = """" & lsValues(i).Replace("""", """""") & """"
        Next
        Return String.Join(psSeparator, lsValues)
    End Function

    Public Function WriteToCSV(psFileName As String,
                               Optional psTableName As String = "",
                               Optional pbAppend As Boolean = False) As Boolean Implements IRecordSetBase.WriteToCSV
        Return WriteToFile(psFileName, psTableName, pbAppend, True, ",")
    End Function
End Class
