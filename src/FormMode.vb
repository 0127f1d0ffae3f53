''' <summary>
''' Lists the modes a form can be in, from adding records to printing.
''' </summary>
Public Enum FormMode
    AddNew
    Update
    [Delete]
    Browse
    Print
    Init
End Enum
