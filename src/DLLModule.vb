''' <summary>
''' Globals of the module, set by the menu program that loads it before the form is shown.
''' </summary>
Public Module DLLModule
    Public sComponentPath As String
    Public sMenudesc As String
    Public sCompName As String
    Public sUserId As String
    ''' <summary>One character a right, "1" = allowed: add, edit, delete, print.</summary>
    Public sAccess As String
    ''' <summary>Suffix of the tables kept per year (icitems, ictran, icitemrate).</summary>
    Public sYearTag As String
End Module
