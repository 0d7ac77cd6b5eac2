''' <summary>
''' The grid's scroll position kept by the Colours window.
''' </summary>
Public Module common

    Public visscrolly As Integer

End Module

''' <summary>
''' Program-wide switches kept in the settings.
''' </summary>
Public Module Globals

    Public ReadOnly Property ShowDebugInfo() As Boolean
        Get
            Return CBool(My.Settings("ShowDebugInfo"))
        End Get
    End Property

    Public ReadOnly Property AutoExportEnabled() As Boolean
        Get
            Return CBool(My.Settings("AutoExportEnabled"))
        End Get
    End Property

    Public ReadOnly Property FullEventSync() As Boolean
        Get
            Return CBool(My.Settings("FullEventSync"))
        End Get
    End Property

End Module
