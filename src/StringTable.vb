''' <summary>
''' The program keeps its own interface strings behind ids. Their texts are not part of this
''' source, so every id gives an empty string.
''' </summary>
Friend Module StringTable

    Public Function GetText(ByVal id As Integer) As String
        Return String.Empty
    End Function

End Module
