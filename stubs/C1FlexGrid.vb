' Stand-in for the grid control that Form1 imports: a DataGridView that shows the bound DataTable
' through a DataView, with the sort, filter and group definitions in the plain formats of README.
Namespace C1.Win.C1FlexGrid

    Public Enum AllowSortingEnum
        None
        MultiColumn
    End Enum

    <Flags>
    Public Enum SortFlags
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum ColumnPickerSearchMode
        Contains
    End Enum

    ' Settings of the column picker, which the stand-in does not show.
    Public Class ColumnPickerInfo
        Public Property SearchMode As ColumnPickerSearchMode
        Public Property ShowColumnMenuItem As Boolean
        Public Property ShowToolButton As Boolean
    End Class

    ' A grid row; a group row holds its caption in the first cell.
    Public Class Row
        Inherits DataGridViewRow
    End Class

    Public Class C1FlexGrid
        Inherits DataGridView

        Private _table As DataTable
        Private _sort As String = ""
        Private _group As String = ""
        Private _filter As String = ""

        ' Raised after the rows are laid out anew.
        Friend Event DefinitionChanged As EventHandler

        Public Sub New()
            AllowUserToAddRows = False
            Me.ReadOnly = True
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End Sub

        Public Property ColumnInfo As String
        Public ReadOnly Property ColumnPickerInfo As New ColumnPickerInfo()
        Public Property UseCompatibleTextRendering As Boolean
        Public Property AllowSorting As AllowSortingEnum

        Public Shadows Property DataSource As Object
            Get
                Return _table
            End Get
            Set(value As Object)
                _table = DirectCast(value, DataTable)
                Columns.Clear()
                For Each c As DataColumn In _table.Columns
                    Columns(Columns.Add(c.ColumnName, c.ColumnName)).SortMode = DataGridViewColumnSortMode.Programmatic
                Next
                Rebuild()
            End Set
        End Property

        ' "Position ASC, Name DESC"
        Public Property SortDefinition As String
            Get
                Return _sort
            End Get
            Set(value As String)
                _sort = value
                Rebuild()
            End Set
        End Property

        ' "Position, Site"
        Public Property GroupDefinition As String
            Get
                Return _group
            End Get
            Set(value As String)
                _group = value
                Rebuild()
            End Set
        End Property

        ' "Site <> 'Rome'"
        Public Property FilterDefinition As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = value
                Rebuild()
            End Set
        End Property

        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Return Convert.ToString(Rows(row).Cells(col).Value)
        End Function

        ' The non-empty items of a comma separated list.
        Friend Shared Function Items(list As String) As List(Of String)
            Return list.Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
        End Function

        Private Shared Function ColumnOf(sortItem As String) As String
            Return sortItem.Split(" "c)(0)
        End Function

        ' The group columns come first, in the direction that the sort gives them.
        Private Sub Rebuild()
            If _table Is Nothing Then Return
            Dim groups = Items(_group)
            Dim sorts = Items(_sort)
            Dim keys = groups.Select(Function(g) If(sorts.FirstOrDefault(Function(s) ColumnOf(s) = g), g)).ToList()
            keys.AddRange(sorts.Where(Function(s) Not groups.Contains(ColumnOf(s))))
            Rows.Clear()
            Dim previous As DataRowView = Nothing
            For Each r As DataRowView In New DataView(_table, _filter, String.Join(", ", keys), DataViewRowState.CurrentRows)
                Dim changed = previous Is Nothing
                For Each g In groups
                    changed = changed OrElse Not Equals(previous(g), r(g))
                    If changed Then AddRow({g & ": " & Convert.ToString(r(g))}, SystemColors.ControlLight)
                Next
                AddRow(r.Row.ItemArray, Color.Empty)
                previous = r
            Next
            RaiseEvent DefinitionChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub AddRow(values() As Object, back As Color)
            Dim r As New Row()
            r.CreateCells(Me, values)
            r.DefaultCellStyle.BackColor = back
            Rows.Add(r)
        End Sub

        ' A header click sorts by that column first, keeping the earlier columns after it;
        ' a click on the column already first reverses it.
        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If AllowSorting <> AllowSortingEnum.MultiColumn OrElse e.Button <> MouseButtons.Left Then Return
            Dim col = Columns(e.ColumnIndex).Name
            Dim sorts = Items(_sort)
            Dim reverse = sorts.Count > 0 AndAlso ColumnOf(sorts(0)) = col AndAlso Not sorts(0).ToUpperInvariant().EndsWith(" DESC")
            sorts.RemoveAll(Function(s) ColumnOf(s) = col)
            sorts.Insert(0, col & If(reverse, " DESC", " ASC"))
            SortDefinition = String.Join(", ", sorts)
        End Sub
    End Class
End Namespace
