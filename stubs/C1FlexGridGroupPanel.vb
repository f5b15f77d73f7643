' Stand-in for the grid control's group panel: a column header of its grid dropped on it groups the
' grid by that column; it shows the grouped columns in order and a clear button that ungroups them.
Imports C1.Framework

Namespace C1.Win.C1FlexGrid

    ' Colours and border of one state of a part of the panel.
    Public Class GroupPanelStateStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property BorderColor As Color
        Public Property Border As Thickness
    End Class

    ' One part of the panel: its plain state, which is painted, and its other states.
    Public Class GroupPanelStyle
        Inherits GroupPanelStateStyle
        ''' <summary>
        ''' This stub stores Corners, Image and DragMarkerColor but never reads them when painting;
        ''' the real group panel draws a part's rounded corners and image from them and shows a drag
        ''' marker in that colour while a column is dragged over it.
        ''' </summary>
        Public Property Corners As Integer
        Public Property Image As Image
        Public Property Margins As Thickness
        Public Property Padding As Thickness
        Public Property Font As Font
        Public Property DragMarkerColor As Color
        Public ReadOnly Property Disabled As New GroupPanelStateStyle()
        Public ReadOnly Property Hot As New GroupPanelStateStyle()
        Public ReadOnly Property Pressed As New GroupPanelStateStyle()
    End Class

    Public Class GroupPanelStyles
        Public ReadOnly Property ClearButton As New GroupPanelStyle()
        Public ReadOnly Property Common As New GroupPanelStyle()
        Public ReadOnly Property Group As New GroupPanelStyle()
    End Class

    Public Class C1FlexGridGroupPanel
        Inherits Control

        Private Const ClearText As String = "×"
        Private _grid As C1FlexGrid
        Private _dragColumn As String

        Public Property BorderColor As Color
        Public ReadOnly Property Styles As New GroupPanelStyles()

        Public Property FlexGrid As C1FlexGrid
            Get
                Return _grid
            End Get
            Set(value As C1FlexGrid)
                _grid = value
                AddHandler value.MouseDown, AddressOf Grid_MouseDown
                AddHandler value.MouseUp, AddressOf Grid_MouseUp
                AddHandler value.DefinitionChanged, Sub() Invalidate()
            End Set
        End Property

        Private Sub Grid_MouseDown(sender As Object, e As MouseEventArgs)
            Dim hit = _grid.HitTest(e.X, e.Y)
            _dragColumn = If(hit.Type = DataGridViewHitTestType.ColumnHeader, _grid.Columns(hit.ColumnIndex).Name, Nothing)
        End Sub

        ' A header released over the panel is grouped after the columns already grouped.
        Private Sub Grid_MouseUp(sender As Object, e As MouseEventArgs)
            Dim groups = C1FlexGrid.Items(_grid.GroupDefinition)
            If _dragColumn IsNot Nothing AndAlso Not groups.Contains(_dragColumn) AndAlso
                    RectangleToScreen(ClientRectangle).Contains(_grid.PointToScreen(e.Location)) Then
                groups.Add(_dragColumn)
                _grid.GroupDefinition = String.Join(", ", groups)
            End If
            _dragColumn = Nothing
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If _grid IsNot Nothing AndAlso ClearButtonBounds().Contains(e.Location) Then _grid.GroupDefinition = ""
        End Sub

        ' The box of a text in a part's style, at the panel's top left inside its padding and the part's margins.
        Private Function Box(text As String, style As GroupPanelStyle) As Rectangle
            Dim size = TextRenderer.MeasureText(text, If(Styles.Common.Font, Font))
            Return New Rectangle(Styles.Common.Padding.Left + style.Margins.Left, Styles.Common.Padding.Top + style.Margins.Top,
                                 size.Width + style.Padding.Left + style.Padding.Right, size.Height + style.Padding.Top + style.Padding.Bottom)
        End Function

        Private Function ClearButtonBounds() As Rectangle
            Dim r = Box(ClearText, Styles.ClearButton)
            r.X = Width - Styles.Common.Padding.Right - Styles.ClearButton.Margins.Right - r.Width
            Return r
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            DrawPart(e.Graphics, "", ClientRectangle, Styles.Common)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, BorderColor, ButtonBorderStyle.Solid)
            Dim x = 0
            For Each column In If(_grid Is Nothing, New List(Of String), C1FlexGrid.Items(_grid.GroupDefinition))
                Dim r = Box(column, Styles.Group)
                r.Offset(x, 0)
                DrawPart(e.Graphics, column, r, Styles.Group)
                x = r.Right + Styles.Group.Margins.Right - Styles.Common.Padding.Left
            Next
            DrawPart(e.Graphics, ClearText, ClearButtonBounds(), Styles.ClearButton)
        End Sub

        Private Sub DrawPart(g As Graphics, text As String, r As Rectangle, style As GroupPanelStyle)
            Using back As New SolidBrush(style.BackColor)
                g.FillRectangle(back, r)
            End Using
            If style.Border.Left > 0 Then
                Using pen As New Pen(style.BorderColor, style.Border.Left)
                    g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
            End If
            TextRenderer.DrawText(g, text, If(Styles.Common.Font, Font), r, style.ForeColor)
        End Sub
    End Class
End Namespace
