Imports System.ComponentModel
Imports System.Drawing
Imports gcaltoolkit

''' <summary>
''' Issue 5: the time sheet (Form1.4): the customer status painting, the preview, the update worker
''' and the start and end pickers.
''' </summary>
Public Class TimeSheetTests

    Private ReadOnly forms As gcaltoolkit.My.MyProject.MyForms = gcaltoolkit.My.MyProject.Forms

    Public Sub New()
        Ui.Run(AddressOf Ui.Reset)
    End Sub

    ''' <summary>Sets the named flags of the grid row with the given event id.</summary>
    Private Shared Sub Flag(ByVal main As Form1, ByVal id As String, ByVal ParamArray names As String())
        Dim row As DataRow = g.calitem.Select(g.tag18 & " = '" & id & "'")(0)
        For Each name As String In names
            row(name) = True
        Next
    End Sub

    ''' <summary>The colour the grid paints inside the customer cell of each row, by event id.</summary>
    Private Shared Function CustomerColours(ByVal main As Form1) As Dictionary(Of String, Color)
        Dim grid As DataGridView = main.DataGridView1
        grid.ClearSelection()
        Dim bmp As New Bitmap(grid.Width, grid.Height)
        grid.DrawToBitmap(bmp, New Rectangle(0, 0, grid.Width, grid.Height))
        Dim result As New Dictionary(Of String, Color)
        For Each r As DataGridViewRow In grid.Rows
            Dim cell As Rectangle = grid.GetCellDisplayRectangle(grid.Columns(timesheet.CELLCUSTOMER).Index, r.Index, False)
            Dim c As Color = bmp.GetPixel(cell.Right - 4, cell.Bottom - 4)
            result(CStr(r.Cells(g.tag18).Value)) = Color.FromArgb(c.R, c.G, c.B)
        Next
        Return result
    End Function

    Private Shared ReadOnly Red As Color = Color.FromArgb(255, 0, 0)
    Private Shared ReadOnly Green As Color = Color.FromArgb(0, 128, 0)
    Private Shared ReadOnly Yellow As Color = Color.FromArgb(255, 255, 0)
    Private Shared ReadOnly Plain As Color = Color.FromArgb(255, 255, 255)

    <Fact>
    Public Sub CustomerCells_ShowTheStatusOfTheirRowsFlags()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice")
                   Flag(main, "ev-dentist", timesheet.CELLCHECKED)
                   Flag(main, "ev-review", timesheet.CELLCHECKED, timesheet.CELLONCONTRACT)
                   Dim colours = CustomerColours(main)
                   Assert.Equal(Red, colours("ev-dentist"))
                   Assert.Equal(Green, colours("ev-review"))
                   Assert.Equal(Plain, colours("ev-party"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PaintingRules_PlannedStatusesPaintOverRed_AndOnContractUncheckedRowsStayPlain()
        Ui.Run(Sub()
                   Dim main As Form1 = Ui.ConnectAndLoad("Alice")
                   Flag(main, "ev-standup", timesheet.CELLUNCONFIRMED, timesheet.CELLPLANNEDBUTNOTCONFIRMED)
                   Flag(main, "ev-dentist", timesheet.CELLPLANNEDANDCONFIRMED, timesheet.CELLDONEANDVERIFIED)
                   Flag(main, "ev-review", timesheet.CELLPLANNEDANDCONFIRMED, timesheet.CELLCHECKED)
                   Flag(main, "ev-party", timesheet.CELLONCONTRACT, timesheet.CELLISONCONTRACTSTARTED, timesheet.CELLUNCONFIRMED)
                   Flag(main, "ev-leave", timesheet.CELLUNCONFIRMED)
                   Dim colours = CustomerColours(main)
                   Assert.Equal(Yellow, colours("ev-standup"))
                   Assert.Equal(Red, colours("ev-dentist"))
                   Assert.Equal(Red, colours("ev-review"))
                   Assert.Equal(Plain, colours("ev-party"))
                   Assert.Equal(Red, colours("ev-leave"))
               End Sub)
    End Sub

End Class
