''' <summary>
''' The start: the framework's globals from the settings, the database, then the screen.
''' </summary>
Public Module modMain
    Public Sub Main()
        InitGlobals()
        Application.Run(New fmAP611)
    End Sub

    Public Sub InitGlobals()
        Dim loSettings As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
        gUserID = Environment.UserName
        System.IO.Directory.CreateDirectory(App.Path & "\..\DAT")
        System.IO.Directory.CreateDirectory(App.Path & "\..\LOG")
        gLOGFile = App.Path & "\..\LOG\AP611.LOG"
        gERRFile = App.Path & "\..\LOG\AP611.ERR"
        goFC = New FitsConnection([Enum].Parse(GetType(DBType), loSettings("DBType")), loSettings("ConnectionString"))
    End Sub
End Module
