''' <summary>
''' The program's folder and the date of its file, as the framework's screens read them.
''' </summary>
Public Module App
    ''' <summary>
    ''' The folder of AP611's own assembly.
    ''' </summary>
    Public ReadOnly Property Path As String
        Get
            Return System.IO.Path.GetDirectoryName(GetType(App).Assembly.Location)
        End Get
    End Property

    ''' <summary>
    ''' When the program file was last written, as text.
    ''' </summary>
    Public ReadOnly Property UpdateDate As String
        Get
            Return Format(System.IO.File.GetLastWriteTime(GetType(App).Assembly.Location), gCalendar & " HH:mm:ss")
        End Get
    End Property
End Module
