Imports System.IO
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports GroupPanelUpdate_FG
Imports Xunit

' Each test drives a shown Form1; the saved state file lies in the working directory.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so each test gets a fresh form, and
    ''' Dispose closes it afterwards.
    ''' </summary>
    Private ReadOnly form As New Form1()

    Public Sub New()
        ' Showing the form creates the handles and layout that the header rectangles and the
        ' screen-point conversions in DragHeader rely on.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private ReadOnly Property Grid As C1FlexGrid
        Get
            Return form.C1FlexGrid1
        End Get
    End Property

    ' The texts shown in one column, top to bottom.
    Private Function Shown(col As Integer) As String()
        Return Enumerable.Range(0, Grid.Rows.Count).Select(Function(r) Grid.GetDataDisplay(r, col)).ToArray()
    End Function

    Private Shared Sub Raise(target As Control, method As String, x As Integer, y As Integer)
        ' Calls a protected On method by name through reflection, which feeds the grid a left
        ' single click at the given client point without real mouse input.
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(target, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ' Presses the mouse on a column header and lets it go at a point of the form; as in Windows
    ' Forms, a release inside the grid is a click too.
    Private Sub DragHeader(col As Integer, release As Point)
        ' A row index of -1 gives the rectangle of the column's header cell.
        Dim header = Grid.GetCellDisplayRectangle(col, -1, False)
        Raise(Grid, "OnMouseDown", header.X + 5, header.Y + 5)
        ' The release point is in form coordinates and is turned into grid client coordinates
        ' through the screen, so it can lie outside the grid, for example over the panel.
        Dim p = Grid.PointToClient(form.PointToScreen(release))
        Raise(Grid, "OnMouseUp", p.X, p.Y)
        If Grid.ClientRectangle.Contains(p) Then Raise(Grid, "OnMouseClick", p.X, p.Y)
    End Sub

    <Fact>
    Public Sub ShowsTheTableInTheGridOfThePanel()
        Assert.Equal({"Id", "Name", "Position", "Site"}, Grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7", "8"}, Shown(0))
        Assert.Same(Grid, form.C1FlexGridGroupPanel1.FlexGrid)
    End Sub

    <Fact>
    Public Sub SaveWritesTheDefinitions()
        Grid.GroupDefinition = "Site"
        Grid.SortDefinition = "Name DESC"
        Grid.FilterDefinition = "Position = 'D'"
        form.saveGrid.PerformClick()
        ' The Definition element's attributes are read through the XML axis properties .@Group,
        ' .@Sort and .@Filter.
        Dim definition = XElement.Parse(File.ReadAllText("C1FlexGrid1.xml")).Element("Definition")
        Assert.Equal({"Site", "Name DESC", "Position = 'D'"}, {definition.@Group, definition.@Sort, definition.@Filter})
    End Sub

    <Fact>
    Public Sub RestoreKeepsTheGridWithoutAFileAndShowsTheSavedStateEmptyingWhatItLeavesOut()
        File.Delete("C1FlexGrid1.xml")
        Grid.SortDefinition = "Name DESC"
        form.restore.PerformClick()
        Assert.Equal("Name DESC", Grid.SortDefinition)
        File.WriteAllText("C1FlexGrid1.xml", "<FlexGrid><Definition Filter=""Site &lt;&gt; 'Rome'"" Group=""Position"" /></FlexGrid>")
        form.restore.PerformClick()
        Assert.Equal("", Grid.SortDefinition)
        Assert.Equal({"Position: C", "3", "Position: D", "1", "2", "8", "Position: F", "5", "Position: I", "4", "6"}, Shown(0))
    End Sub

    <Fact>
    Public Sub ResetClearsTheSortOnly()
        Grid.GroupDefinition = "Position"
        Grid.SortDefinition = "Position DESC, Name"
        form.resetSort.PerformClick()
        Assert.Equal("", Grid.SortDefinition)
        ' Only the sort is cleared, so grouping stays and its key falls back to ascending: B comes
        ' first, where the earlier Position DESC put it last.
        Assert.Equal("Position: B", Grid.GetDataDisplay(0, 0))
    End Sub

    <Fact>
    Public Sub ExampleComparerOrdersByPositionCode()
        ' This sorts a copy of the row array, not the grid; r.Index still gives each row's place
        ' in the grid. Column 2 holds Position codes, so the expected order is the comparer's code
        ' order and not alphabetical, and the descending order is its exact reverse.
        Dim rows = Grid.Rows.Cast(Of Row)().ToArray()
        Array.Sort(rows, New Form1.ExampleComparer(Grid, SortFlags.Ascending, 2))
        Assert.Equal("DDDCBFII", String.Concat(rows.Select(Function(r) Grid.GetDataDisplay(r.Index, 2))))
        Array.Sort(rows, New Form1.ExampleComparer(Grid, SortFlags.Descending, 2))
        Assert.Equal("IIFBCDDD", String.Concat(rows.Select(Function(r) Grid.GetDataDisplay(r.Index, 2))))
    End Sub

    <Fact>
    Public Sub HeaderClickSortsFirstAndASecondClickReverses()
        Dim onHeader = Grid.Location + New Size(Grid.GetCellDisplayRectangle(1, -1, False).Location) + New Size(5, 5)
        Grid.SortDefinition = "Site DESC"
        DragHeader(1, onHeader)
        ' Site was first, so Name is put in front as ASC; on the next click Name is already first
        ' and ascending, so it turns to DESC.
        Assert.Equal("Name ASC, Site DESC", Grid.SortDefinition)
        DragHeader(1, onHeader)
        Assert.Equal("Name DESC, Site DESC", Grid.SortDefinition)
        ' The release falls inside the grid, so the panel groups nothing.
        Assert.Equal("", Grid.GroupDefinition)
    End Sub

    <Fact>
    Public Sub HeadersDroppedOnThePanelGroupInOrderAndTheClearButtonUngroups()
        Dim panel = form.C1FlexGridGroupPanel1
        Dim onPanel = panel.Location + New Size(20, 20)
        DragHeader(2, onPanel)
        DragHeader(3, onPanel)
        ' Position is already grouped, so dropping it again changes nothing.
        DragHeader(2, onPanel)
        Assert.Equal("Position, Site", Grid.GroupDefinition)
        Assert.Equal({"Position: B", "Site: Rome", "7"}, Shown(0).Take(3))
        ' The clear button is placed against the panel's right edge, so a point 6 pixels in from
        ' the right, near the top, hits it.
        Raise(panel, "OnMouseClick", panel.Width - 6, 8)
        Assert.Equal("", Grid.GroupDefinition)
        Assert.Equal(8, Grid.Rows.Count)
    End Sub
End Class
