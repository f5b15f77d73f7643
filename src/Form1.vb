' Shows eight sample rows in a C1FlexGrid with a linked group panel and multi-column sorting. The
' user can save, restore or clear the grid's view state. Saving writes the grid's filter, sort and
' group definitions as attributes of one Definition element in an XML file named after the grid.
' Restoring reads that element back and assigns all three definitions. The nested comparer ranks
' rows by where a column's display text falls in a fixed letter sequence.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports C1.Win.C1FlexGrid

Public Class Form1

    ''' <summary>
    ''' Sorts the given grid's Row objects by the display text in one column, using that text's
    ''' position in Order as its rank.
    ''' </summary>
    Public Class ExampleComparer
        Implements IComparer
        Private Const Order As String = "DCBFI"

        Private _flex As C1FlexGrid
        Private _desc As Boolean
        Private _col As Integer

        Public Sub New(flex As C1FlexGrid, order As SortFlags, column As Integer)
            _flex = flex
            ' Descending is tested as a single bit, so other flags combined into order do not
            ' change the direction.
            _desc = (order And SortFlags.Descending) <> 0
            _col = column
        End Sub

        Public Function Compare(a As Object, b As Object) As Integer Implements IComparer.Compare
            ' get values
            Dim ta As String = _flex.GetDataDisplay(DirectCast(a, Row).Index, _col)
            Dim tb As String = _flex.GetDataDisplay(DirectCast(b, Row).Index, _col)
            ' compare using the order string
            Dim n1 As Integer = Order.IndexOf(ta)
            Dim n2 As Integer = Order.IndexOf(tb)
            Dim c As Integer
            If n1 < n2 Then
                c = -1
            ElseIf n2 < n1 Then
                c = 1
            Else
                c = 0
            End If
            ' return adjusting for sort order
            Return If(_desc, -c, c)
        End Function
    End Class

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C1FlexGridGroupPanel1.FlexGrid = C1FlexGrid1
        C1FlexGrid1.DataSource = GetDataSource()
        C1FlexGrid1.AllowSorting = AllowSortingEnum.MultiColumn
    End Sub
    Private Function GetDataSource() As Object
        ' Creates DataTable for DataSource
        Dim table As New DataTable()
        table.Columns.Add("Id")
        table.Columns.Add("Name")
        table.Columns.Add("Position")
        table.Columns.Add("Site")

        table.Rows.Add(1, "Peter", "D", "Toronto")
        table.Rows.Add(2, "George", "D", "Venice")
        table.Rows.Add(3, "Emily", "C", "Paris")
        table.Rows.Add(4, "Craig", "I", "Berlin")
        table.Rows.Add(5, "Steve", "F", "Milan")
        table.Rows.Add(6, "John", "I", "Tokyo")
        table.Rows.Add(7, "Fred", "B", "Rome")
        table.Rows.Add(8, "Mary", "D", "Madrid")

        Return table
    End Function
    Private Sub saveGrid_Click(sender As Object, e As EventArgs) Handles saveGrid.Click
        ' string builder to store grid state in xml
        Dim sb As New StringBuilder()

        Using writer = XmlWriter.Create(sb)
            writer.WriteStartElement("FlexGrid")
            writer.WriteStartElement("Definition", "")

            ' store grouping,sorting and filtering definitions.
            writer.WriteAttributeString("Filter", C1FlexGrid1.FilterDefinition)
            writer.WriteAttributeString("Sort", C1FlexGrid1.SortDefinition)
            writer.WriteAttributeString("Group", C1FlexGrid1.GroupDefinition)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.Flush()

        End Using
        ' The path is relative to the current directory, e.g. C1FlexGrid1.xml, and any existing
        ' file is overwritten. This runs after the Using block, so the writer has been disposed
        ' and the builder holds the complete XML.
        File.WriteAllText(C1FlexGrid1.Name & ".xml", sb.ToString())
    End Sub

    Private Sub restore_Click(sender As Object, e As EventArgs) Handles restore.Click
        ' With no state saved yet, the grid stays as it is.
        If Not File.Exists(C1FlexGrid1.Name & ".xml") Then Return

        Using textReader As TextReader = New StringReader(File.ReadAllText(C1FlexGrid1.Name & ".xml"))
            Using reader As XmlReader = XmlReader.Create(textReader)
                ' Read node: Filter, Sort and Group based on values retrieved from the saved file.
                reader.ReadToFollowing("Definition")
                ' A missing attribute yields Nothing, which becomes an empty string and clears
                ' that definition.
                C1FlexGrid1.GroupDefinition = IIf(reader.GetAttribute("Group") = Nothing, String.Empty, reader.GetAttribute("Group"))
                C1FlexGrid1.SortDefinition = IIf(reader.GetAttribute("Sort") = Nothing, String.Empty, reader.GetAttribute("Sort"))
                C1FlexGrid1.FilterDefinition = IIf(reader.GetAttribute("Filter") = Nothing, String.Empty, reader.GetAttribute("Filter"))
                reader.Close()
            End Using
        End Using
    End Sub

    Private Sub resetSort_Click(sender As Object, e As EventArgs) Handles resetSort.Click
        ' Only sorting is cleared; the filter and group definitions stay in effect.
        C1FlexGrid1.SortDefinition = String.Empty
    End Sub
End Class
