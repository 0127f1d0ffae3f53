''' <summary>
''' Classes a record-set column's data as text, numeric, date-time or unknown.
''' </summary>
Public Enum FitsDataType
    Text
    [Numeric]
    DateTime
    Unknown
End Enum
