''' <summary>
''' Example host. It does the part of the menu program that loads this module, and no more: sets
''' the module's globals and runs the Chart of Items form.
''' Usage: Example CONNECTION-STRING USER-ID ACCESS
''' </summary>
Module Program
    Sub Main(args As String())
        DLLModule.sComponentPath = Application.StartupPath
        DLLModule.sMenudesc = "Chart of Items"
        DLLModule.sCompName = "Example Company"
        DLLModule.sUserId = args(1)
        DLLModule.sAccess = args(2)
        DLLModule.sYearTag = ""
        DBFunctions.dsnCompType = "SQL"
        DBFunctions.dsnCompStr = args(0)
        Application.Run(New icitems)
    End Sub
End Module
