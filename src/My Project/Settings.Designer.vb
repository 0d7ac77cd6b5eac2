Namespace My

    ' User settings: every name the program reads or writes, each a Boolean that starts False.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    addedHandler = True
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showHints() As Boolean
            Get
                Return CType(Me("showHints"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showHints") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property autosavesession() As Boolean
            Get
                Return CType(Me("autosavesession"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("autosavesession") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showchanges() As Boolean
            Get
                Return CType(Me("showchanges"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showchanges") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property filtercasesensitive() As Boolean
            Get
                Return CType(Me("filtercasesensitive"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("filtercasesensitive") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showcreated() As Boolean
            Get
                Return CType(Me("showcreated"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showcreated") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showeventiteratorid() As Boolean
            Get
                Return CType(Me("showeventiteratorid"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showeventiteratorid") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showeventidentifier() As Boolean
            Get
                Return CType(Me("showeventidentifier"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showeventidentifier") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property shownotendtime() As Boolean
            Get
                Return CType(Me("shownotendtime"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("shownotendtime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showrecurrence() As Boolean
            Get
                Return CType(Me("showrecurrence"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showrecurrence") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showlastmodified() As Boolean
            Get
                Return CType(Me("showlastmodified"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showlastmodified") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showorganizer() As Boolean
            Get
                Return CType(Me("showorganizer"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showorganizer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showreadstatus() As Boolean
            Get
                Return CType(Me("showreadstatus"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showreadstatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showrsvp() As Boolean
            Get
                Return CType(Me("showrsvp"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showrsvp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showcalendarid() As Boolean
            Get
                Return CType(Me("showcalendarid"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showcalendarid") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showeventidinfull() As Boolean
            Get
                Return CType(Me("showeventidinfull"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showeventidinfull") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showcolor_eventonly() As Boolean
            Get
                Return CType(Me("showcolor_eventonly"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showcolor_eventonly") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showcolor() As Boolean
            Get
                Return CType(Me("showcolor"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showcolor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showrsvp_eventonly() As Boolean
            Get
                Return CType(Me("showrsvp_eventonly"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showrsvp_eventonly") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property TagSearching() As Boolean
            Get
                Return CType(Me("TagSearching"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TagSearching") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ClearAfterCompletion() As Boolean
            Get
                Return CType(Me("ClearAfterCompletion"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ClearAfterCompletion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CalendarSelected() As Boolean
            Get
                Return CType(Me("CalendarSelected"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CalendarSelected") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property readonlysetting() As Boolean
            Get
                Return CType(Me("readonlysetting"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("readonlysetting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property notreadonlysetting() As Boolean
            Get
                Return CType(Me("notreadonlysetting"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("notreadonlysetting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property remindersetting() As Boolean
            Get
                Return CType(Me("remindersetting"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("remindersetting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property showToolTips() As Boolean
            Get
                Return CType(Me("showToolTips"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("showToolTips") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property shiftDatesToNowToolStripMenuItem() As Boolean
            Get
                Return CType(Me("shiftDatesToNowToolStripMenuItem"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("shiftDatesToNowToolStripMenuItem") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property combineTimesAndDates() As Boolean
            Get
                Return CType(Me("combineTimesAndDates"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("combineTimesAndDates") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property keepDuration() As Boolean
            Get
                Return CType(Me("keepDuration"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("keepDuration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowPrivate() As Boolean
            Get
                Return CType(Me("ShowPrivate"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowPrivate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property HideInSync() As Boolean
            Get
                Return CType(Me("HideInSync"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("HideInSync") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowDebugInfo() As Boolean
            Get
                Return CType(Me("ShowDebugInfo"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowDebugInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property AutoExportEnabled() As Boolean
            Get
                Return CType(Me("AutoExportEnabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoExportEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FullEventSync() As Boolean
            Get
                Return CType(Me("FullEventSync"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FullEventSync") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.gcaltoolkit.My.MySettings
            Get
                Return Global.gcaltoolkit.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
