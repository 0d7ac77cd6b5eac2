''' <summary>
''' Names of the settings that the main window reads when it is built.
''' </summary>
Public Module paths
    Public Const showHints As String = "showHints"
    Public Const autosavesession As String = "autosavesession"
    Public Const showchanges As String = "showchanges"
    Public Const filtercasesensitive As String = "filtercasesensitive"
End Module
