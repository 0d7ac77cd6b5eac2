''' <summary>
''' The task-mark columns of the events table that the main window keeps consistent and colours. Task,
''' details, notes and color are the event's title, description, location and html colour.
''' </summary>
Public Module gtask

    ''' <summary>
    ''' Adds the task-mark columns: the marks False, status "needsAction" and the prev* copies.
    ''' </summary>
    Public Sub AddTaskColumns(ByVal table As DataTable)
        table.Columns.Add("gtask.task", GetType(String), "description")
        table.Columns.Add("gtask.details", GetType(String), "details")
        table.Columns.Add("gtask.notes", GetType(String), "location")
        table.Columns.Add("gtask.color", GetType(String), "color")
        For Each name As String In New String() {"completed", "late", "absentexcused", "absentunexcused", "present", "deleted"}
            table.Columns.Add("gtask." & name, GetType(Boolean)).DefaultValue = False
        Next
        table.Columns.Add("gtask.status", GetType(String)).DefaultValue = "needsAction"
        For Each name As String In New String() {"prevtask", "prevdetails", "prevnotes"}
            table.Columns.Add("gtask." & name, GetType(String)).DefaultValue = String.Empty
        Next
        For Each name As String In New String() {"prevcompleted", "prevlate", "prevabsentexcused"}
            table.Columns.Add("gtask." & name, GetType(Boolean)).DefaultValue = False
        Next
    End Sub

    ''' <summary>
    ''' Takes the loaded task, details and notes as the values that later edits are compared with.
    ''' </summary>
    Public Sub FillTaskRow(ByVal row As DataRow)
        row("gtask.prevtask") = row("description")
        row("gtask.prevdetails") = row("details")
        row("gtask.prevnotes") = row("location")
    End Sub

End Module
