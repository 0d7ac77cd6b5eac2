''' <summary>
''' The time sheet's columns of the events table and the texts of its preview and update work.
''' Each column name is also the status label that the customer cell shows.
''' </summary>
Public Module timesheet

    ' Flag columns, False at load.
    Public Const CELLUNCONFIRMED As String = "Unconfirmed"
    Public Const CELLCHECKED As String = "Checked"
    Public Const CELLONCONTRACT As String = "OnContract"
    Public Const CELLINVOICED As String = "Invoiced"
    Public Const CELLPROCESSED As String = "Processed"
    Public Const CELLPLANNEDANDCONFIRMED As String = "PlannedAndConfirmed"
    Public Const CELLPLANNEDBUTNOTCONFIRMED As String = "PlannedButNotConfirmed"
    Public Const CELLDONEANDVERIFIED As String = "DoneAndVerified"
    Public Const CELLDONEBUTNOTVERIFIED As String = "DoneButNotVerified"
    Public Const CELLDISPUTED As String = "Disputed"
    Public Const CELLCONTRACTNOTDONE As String = "ContractNotDone"
    Public Const CELLISBILLABLE As String = "IsBillable"
    Public Const CELLISONCONTRACTSTARTED As String = "IsOnContractStarted"
    Public Const CELLISONCONTRACTSTARTED2 As String = "IsOnContractStarted2"
    Public Const CELLISONCONTRACTTALKED As String = "IsOnContractTalked"
    Public Const CELLISONCONTRACTENDED As String = "IsOnContractEnded"
    Public Const CELLISONCONTRACTFULL As String = "IsOnContractFull"
    Public Const CELLSTRAIGHTCONTRACTSTARTED As String = "StraightContractStarted"
    Public Const CELLSTRAIGHTCONTRACTTALKED As String = "StraightContractTalked"
    Public Const CELLSTRAIGHTCONTRACTFULL As String = "StraightContractFull"
    ' The event's own values under the time sheet's names.
    Public Const CELLID As String = g.idcolumn
    Public Const CELLCUSTOMER As String = "Customer"
    Public Const CELLDATE As String = "Date"
    Public Const CELLCHARGE As String = "Charge"

    Public Const CELLPREVIEWPREVIEWINGFILTEREDROWS As String = "Previewing filtered rows"
    Public Const CELLPREVIEWPREVIEWINGFILTEREDROWSTOOLTIP As String = "Previewing filtered rows: untick Preview to restore the normal view"
    Public Const CELLPREVIEWRESTORENORMALVIEW As String = "Normal view restored"
    Public Const CELLPREVIEWRESTORENORMALVIEWTOOLTIP As String = "Normal view restored: tick Preview to preview the filtered rows"
    ' Texts looked for in an error's message, and what is shown when they are found.
    Public Const EXPIREDAUTHTOKEN As String = "expired"
    Public Const AUTHREVOKED As String = "revoked"
    Public Const AUTHTOKENRENEWED As String = "The sign-in token had expired and has been renewed: reload the time sheet again."
    Public Const AUTHTOKENREVOKED As String = "Access to the calendars has been revoked: connect again from the Options window."
    Public Const WORKFAILED As String = "Work failed: "

    ''' <summary>
    ''' The events table and its view under the time sheet's names.
    ''' </summary>
    Public ReadOnly Property TimeSheetTable() As DataTable
        Get
            Return g.calitem
        End Get
    End Property

    Public ReadOnly Property TimeSheetView() As DataView
        Get
            Return g.calview
        End Get
    End Property

    ''' <summary>
    ''' Adds the time sheet's columns to a new events table: the customer is the event's calendar
    ''' and the date its start, both read from the event's own columns.
    ''' </summary>
    Public Sub AddTimeSheetColumns(ByVal table As DataTable)
        For Each name As String In New String() {CELLUNCONFIRMED, CELLCHECKED, CELLONCONTRACT, CELLINVOICED, CELLPROCESSED, CELLPLANNEDANDCONFIRMED, CELLPLANNEDBUTNOTCONFIRMED, CELLDONEANDVERIFIED, CELLDONEBUTNOTVERIFIED, CELLDISPUTED, CELLCONTRACTNOTDONE, CELLISBILLABLE, CELLISONCONTRACTSTARTED, CELLISONCONTRACTSTARTED2, CELLISONCONTRACTTALKED, CELLISONCONTRACTENDED, CELLISONCONTRACTFULL, CELLSTRAIGHTCONTRACTSTARTED, CELLSTRAIGHTCONTRACTTALKED, CELLSTRAIGHTCONTRACTFULL}
            table.Columns.Add(name, GetType(Boolean)).DefaultValue = False
        Next
        table.Columns.Add(CELLCHARGE, GetType(Decimal)).DefaultValue = 0D
        table.Columns.Add(CELLCUSTOMER, GetType(String), "[" & g.calendarnamecolumn & "]")
        table.Columns.Add(CELLDATE, GetType(Date), "start")
    End Sub

End Module
