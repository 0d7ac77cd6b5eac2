Imports System.Reflection
Imports gcaltoolkit

''' <summary>
''' The task marks, ticked and painted on the main window's grid.
''' </summary>
Public Class TaskMarkTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts on the shared UI thread with no program windows open, no recorded messages
    ''' and a fresh copy of the store, so earlier ticks cannot leak into this test.
    ''' </summary>
    Public Sub New()
        Ui.Run(AddressOf Ui.Reset)
    End Sub

    ''' <summary>The grid is not left painting on the UI thread when the tests end.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Resets again after the test so the program windows and the temporary store it created do
        ' not outlive it.
        Ui.Run(AddressOf Ui.Reset)
    End Sub

    ''' <summary>
    ''' Connects, loads the one named calendar and returns the main grid; Refresh paints it once so
    ''' display rectangles and formatting exist before any tick.
    ''' </summary>
    Private Shared Function Load() As DataGridView
        Dim grid As DataGridView = Ui.ConnectAndLoad("Alice").DataGridView1
        grid.Refresh()
        Return grid
    End Function

    ''' <summary>
    ''' A left click on the middle of the mark cell, as the mouse gives it, once the cell is in view:
    ''' making it current scrolls it there (under Mono, FirstDisplayedScrollingColumnIndex only keeps
    ''' the number and scrolls nothing, and a press on a cell out of view scrolls before the click).
    ''' </summary>
    Private Shared Sub Tick(ByVal grid As DataGridView, ByVal row As Integer, ByVal mark As String)
        ' Mark columns are found by the "gtask." prefix plus the mark name, so a mark without such
        ' a column throws here.
        Dim col As Integer = grid.Columns("gtask." & mark).Index
        ' Setting CurrentCell comes first because it scrolls the cell into view;
        ' GetCellDisplayRectangle returns an empty rectangle for a cell that is not displayed,
        ' which would put the click at the grid's corner.
        grid.CurrentCell = grid(col, row)
        Dim r As Rectangle = grid.GetCellDisplayRectangle(col, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' The protected handlers are called through reflection in the order a real click raises
        ' them, down, up, then click, with the same arguments, so the grid reacts as it does to
        ' the mouse without a message loop.
        For Each handler As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {args})
        Next
    End Sub

    Private Shared Function Marks(ByVal grid As DataGridView, ByVal row As Integer) As String
        ' Reads seven cells of the row in a fixed order, the six Boolean marks then the status
        ' text, joined by spaces; for example "True False False False True False needsAction"
        ' means completed and present are set and nothing else.
        Return String.Join(" ", {"completed", "late", "absentexcused", "absentunexcused", "present", "deleted", "status"}.Select(Function(m) CStr(grid.Rows(row).Cells("gtask." & m).Value)))
    End Function

    <Fact>
    Public Sub TickCompleted_MakesTheRowPresent()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Load()
                   Tick(grid, 0, "completed")
                   ' Only completed was ticked, yet present is True too, and the status text is
                   ' left as loaded.
                   Assert.Equal("True False False False True False needsAction", Marks(grid, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Painting_GreyDeleted_YellowUntilReverted_EventColour_RedLockedPresent()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Load()
                   Dim painted As New Dictionary(Of Integer, DataGridViewCellStyle)
                   ' The yellow highlight is checked through the style CellFormatting hands out
                   ' for the task column, kept per row as the last one seen, because it is not
                   ' looked up in the cell's own Style.
                   AddHandler grid.CellFormatting, Sub(o, e) If grid.Columns(e.ColumnIndex).Name = "gtask.task" Then painted(e.RowIndex) = e.CellStyle
                   ' First throws when no row has a colour value, so the sample store must hold at
                   ' least one coloured event.
                   Dim coloured As Integer = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("color").Value) <> "").Index
                   Assert.Equal(ColorTranslator.FromHtml(grid.Rows(coloured).Cells("color").Value), grid.Rows(coloured).Cells("gtask.color").Style.BackColor)

                   ' Deleting row 1 must grey both its task and details cells.
                   Tick(grid, 1, "deleted")
                   grid.Refresh()
                   Assert.Equal(Color.LightGray, grid.Rows(1).Cells("gtask.task").Style.BackColor)
                   Assert.Equal(Color.LightGray, grid.Rows(1).Cells("gtask.details").Style.BackColor)

                   grid.CurrentCell = grid.Rows(2).Cells("gtask.task")
                   Dim title As String = grid.Rows(2).Cells("description").Value
                   ' Changing the description makes the task cell format yellow with the default
                   ' text colour; putting the loaded text back must drop the yellow, so the
                   ' highlight follows the difference from the loaded value, not the mere fact of
                   ' an edit.
                   grid.Rows(2).Cells("description").Value = "Moved"
                   grid.Refresh()
                   Assert.Equal(Color.Yellow, painted(2).BackColor)
                   Assert.Equal(grid.DefaultCellStyle.ForeColor, painted(2).ForeColor)
                   grid.Rows(2).Cells("description").Value = title
                   grid.Refresh()
                   Assert.NotEqual(Color.Yellow, painted(2).BackColor)

                   ' Ticking late paints the task cell red and makes five cells read-only; the
                   ' second tick on the now read-only late cell must leave late True, with present
                   ' set alongside it.
                   Tick(grid, 0, "late")
                   grid.Refresh()
                   Assert.Equal(Color.Red, grid.Rows(0).Cells("gtask.task").Style.BackColor)
                   For Each locked As String In {"task", "details", "notes", "completed", "late"}
                       Assert.True(grid.Rows(0).Cells("gtask." & locked).ReadOnly, locked)
                   Next
                   Tick(grid, 0, "late")
                   Assert.Equal("False True False False True False needsAction", Marks(grid, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Unexcused_OneTickSetsItAndClearsPresent_TheNextClearsIt()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Load()
                   Tick(grid, 0, "absentexcused")
                   Tick(grid, 0, "absentunexcused")
                   ' Ticking unexcused after excused keeps both set and clears present; ticking
                   ' unexcused again clears only that mark, and present stays False.
                   Assert.Equal("False False True True False False needsAction", Marks(grid, 0))
                   Tick(grid, 0, "absentunexcused")
                   Assert.Equal("False False True False False False needsAction", Marks(grid, 0))
                   ' Two ticks on a clean row put every mark back to False.
                   Tick(grid, 1, "absentunexcused")
                   Tick(grid, 1, "absentunexcused")
                   Assert.Equal("False False False False False False needsaction", Marks(grid, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Excused_PresentFollowsItUntilTheLastMarkGoes_DeletedLeavesPresent()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Load()
                   ' Ticking excused sets present with it; the second tick clears excused and
                   ' present together, and ticking deleted afterwards sets only deleted, leaving
                   ' present False.
                   Tick(grid, 0, "absentexcused")
                   Assert.Equal("False False True False True False needsAction", Marks(grid, 0))
                   Tick(grid, 0, "absentexcused")
                   Assert.Equal("False False False False False False needsaction", Marks(grid, 0))
                   Tick(grid, 0, "deleted")
                   Assert.Equal("False False False False False True needsAction", Marks(grid, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub PassingThroughAMarkCellWithoutATick_ChangesNothing()
        Ui.Run(Sub()
                   Dim grid As DataGridView = Load()
                   ' Moving the current cell across three mark cells, including one in another
                   ' row, must not change row 0, so marks change only on a click.
                   grid.CurrentCell = grid.Rows(0).Cells("gtask.completed")
                   grid.CurrentCell = grid.Rows(0).Cells("gtask.absentunexcused")
                   grid.CurrentCell = grid.Rows(1).Cells("gtask.late")
                   Assert.Equal("False False False False False False needsAction", Marks(grid, 0))
               End Sub)
    End Sub

End Class
