''' <summary>
''' The settings store under the names the main window and its windows use, the main window
''' itself, and the grid's scroll position kept by the Colours window.
''' </summary>
Public Module common

    Public visscrolly As Integer

    Friend ReadOnly Property properties() As My.MySettings
        Get
            Return My.Settings
        End Get
    End Property

    ''' <summary>
    ''' The main window.
    ''' </summary>
    Public ReadOnly Property f2() As Form1
        Get
            Return My.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' The user's settings the other windows read by position: 0 is Show tooltips.
    ''' </summary>
    Public Function UserSettings() As Object()
        Return New Object() {My.Settings("showToolTips")}
    End Function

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
